#!/bin/bash
# Starts the program, under Xvfb where there is no display, with the SMS gateway stand-in
# (stubs/Gateway) on 127.0.0.1:8025 accepting user id "demo" and password "secret"; the program
# reaches it through http_proxy. The gateway stops when the program ends; its log is gateway.log.
set -e
cd "$(dirname "$0")"
dotnet build src
dotnet build stubs/Gateway
mono stubs/Gateway/bin/Debug/net48/Gateway.exe 8025 demo secret "$PWD/gateway.log" &
GATEWAY=$!
trap 'kill $GATEWAY' EXIT
export http_proxy=http://127.0.0.1:8025 FONTCONFIG_FILE=$PWD/src/fonts.conf MONO_IOMAP=all
cd src/bin/Debug/net48
if [ -n "$DISPLAY" ]; then
    mono BulkSMSSender.exe
else
    xvfb-run -a -s "-screen 0 1024x768x24" mono BulkSMSSender.exe
fi
