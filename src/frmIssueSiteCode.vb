' Builds a site code from the C: volume serial and a random number, shows it in txtSiteCode, then
' checks a licence key typed by the user against a key derived from that site code. On load,
' GenProductKey runs GetHDDNo, GetRanno and ComplementString; ComplementString starts a chain of
' calls in which each step writes form fields for the next step and the last one fills
' txtSiteCode. The update button rebuilds the expected key from txtSiteCode.Text through
' GenerateKey and compares it with the entered text.
Imports System.Runtime.InteropServices       ' For DllImport
Imports System.Text                          ' For StringBuilder

Public Class frmIssueSiteCode
    Private strIMEINo As String
    Private strRanNo As String
    Private tempIMEI As String
    Private strMod10 As Int64
    Private strSumOFRandom As String
    Private StrReverseString As String
    Private strKey As String
    Public WithEvents serialPort As New IO.Ports.SerialPort
    Private Mobile As String
    Private Message As String

    ''' <summary>
    ''' End stops the whole application, not just this form.
    ''' </summary>
    Private Sub frmIssueSiteCode_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        End
    End Sub

    Private Sub frmIssueSiteCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Call GenProductKey()
    End Sub

    ''' <summary>
    ''' The order matters, because ComplementString reads both strIMEINo and strRanNo.
    ''' </summary>
    Private Sub GenProductKey()

        Call GetHDDNo() ' Get HDD Number

        Call GetRanno() ' Get Ran Number

        Call ComplementString()

    End Sub

    Private Sub GetHDDNo()

        ' The serial's decimal digits followed by the fixed suffix form the digit string that the
        ' site code is built from.
        strIMEINo = GetVolumeSerial("C") & "27104"


    End Sub

    Private Declare Function GetVolumeInformation Lib "kernel32.dll" Alias _
                "GetVolumeInformation" (ByVal PathName As String, _
                ByVal VolumeNameBuffer As StringBuilder, ByVal VolumeNameSize As UInt32, _
                ByRef VolumeSerialNumber As UInt32, ByRef MaximumComponentLength As UInt32, _
                ByRef FileSystemFlags As UInt32, ByVal FileSystemNameBuffer As StringBuilder, _
                ByVal FileSystemNameSize As UInt32) As Boolean

    Public Function GetVolumeSerial(ByVal strDriveLetter As String) As String
        Dim Serial As UInt32 = 0
        Dim MaxLen, VolFlags As UInt32
        Dim VolBuf, FSBuf As StringBuilder
        Dim rc As Long

        ' Create the necessary buffers and larger drive name
        VolBuf = New StringBuilder(256)
        MaxLen = 0
        VolFlags = 0
        FSBuf = New StringBuilder(256)
        strDriveLetter = strDriveLetter & ":\\"

        ' The return code is not checked, so if the call fails, Serial stays 0 and "0" is
        ' returned.
        rc = GetVolumeInformation(strDriveLetter, VolBuf, _
                                  VolBuf.Capacity, Serial, _
                                  MaxLen, VolFlags, FSBuf, FSBuf.Capacity)

        ' Return serial number as a string
        GetVolumeSerial = Convert.ToString(Serial)

    End Function

    Private Sub GetRanno()
        strRanNo = RandomNumber(999999, 100000).ToString

    End Sub

    Public Function RandomNumber(ByVal MaxNumber As Integer, Optional ByVal MinNumber As Integer = 0) As Int64

        ' The seed is only the current millisecond (0 to 999), so two calls in the same
        ' millisecond give the same value.
        Dim generator As New System.Random(System.DateTime.Now.Millisecond)
        Dim tmp As Int32

        ' Ensure min <= max.
        If MinNumber > MaxNumber Then
            tmp = MinNumber
            MinNumber = MaxNumber
            MaxNumber = tmp
        End If
        ' Returns an integer random number.
        RandomNumber = generator.Next(MinNumber, MaxNumber)
    End Function

    Private Sub ComplementString()

        ' Each digit d becomes 9 - d through implicit string-to-number conversion, so "3" becomes
        ' "6".
        For i As Int64 = 1 To Len(strIMEINo)
            Dim tempSingleDigit As String
            tempSingleDigit = Mid(strIMEINo, i, 1)
            tempSingleDigit = 9 - tempSingleDigit
            tempIMEI += tempSingleDigit
        Next

        ' The return value is not used; SwapStringMod10 reads the reversed text from the
        ' StrReverseString field.
        ReverseString(tempIMEI)

        SumOFRandom(strRanNo)

    End Sub

    Private Function ReverseString(ByVal sText As String) As String

        Dim i, lngLen As Int64
        Dim strTemp As String
        If Len(sText) = 0 Then
            ReverseString = ""
        Else
            ' Get the length of the string.

            lngLen = Len(sText)
            ' Set up a string of spaces of the correct length.
            strTemp = Space$(lngLen)
            ' Assign characters from the end of sText to the beginning of
            ' strTemp.
            For i = lngLen To 1 Step -1
                Mid$(strTemp, lngLen - i + 1, 1) = Mid$(sText, i, 1)
            Next i
            ' Return the reversed string.
            StrReverseString = strTemp
            ReverseString = strTemp
        End If
        Exit Function

    End Function

    ''' <summary>
    ''' For example, random "482913" sums to 27, so strSumOFRandom is "27" and the rotation count is
    ''' 7.
    ''' </summary>
    Private Sub SumOFRandom(ByVal strRandom As String)

        Dim i As Int64, total As Int64
        For i = 1 To Len(strRandom)
            total = total + Val(Mid(strRandom, i, 1))
        Next i

        strSumOFRandom = total

        strMod10 = total Mod 10

        Call SwapStringMod10(strMod10)

    End Sub

    Private Sub SwapStringMod10(ByVal strMod As Integer)

        Dim str3, str4 As String

        ' This rotates right by strMod: "123456" with strMod 2 gives str3 "1234" and str4 "56", so
        ' "561234" is passed on.
        str3 = Mid(StrReverseString, 1, (Len(StrReverseString) - strMod))
        str4 = Mid(StrReverseString, Len(str3) + 1)
        Call PlaceRandomNo(str4 & str3, strRanNo)

    End Sub

    Private Sub PlaceRandomNo(ByVal getswapNo As String, ByVal GetOriginalRanNo As String)

        Dim strGetSitecode As String = ""
        Dim k As Int64 = 0
        ' Each of six groups is one random digit followed by three rotated digits, for example
        ' "4"+"561"+"8"+"234"…, so the site code has at most 24 digits.
        For i As Integer = 1 To 6
            strGetSitecode = strGetSitecode + Mid(GetOriginalRanNo, i, 1) + Mid(getswapNo, k + 1, 3)
            k += 3
        Next i

        Call GetReplaceIMEINo(strGetSitecode)

    End Sub

    Private Sub GetReplaceIMEINo(ByVal strGetSitecode As String)

        For i As Integer = 1 To Len(strGetSitecode)
            ' If sum of random % 2 = 0 then add if= then subtract

            Dim strActualNum As Integer

            strActualNum = CInt(Mid(strGetSitecode, i, 1))
            ' An even random-digit sum raises each digit by 1 with 9 wrapping to 0; an odd sum
            ' lowers it by 1 with 0 wrapping to 9. The result is appended to whatever txtSiteCode
            ' already holds.
            If strSumOFRandom Mod 2 = 0 Then
                If CStr(Val(strActualNum) + Val(1)) = 10 Then
                    txtSiteCode.Text += CStr(0)
                Else
                    txtSiteCode.Text += CStr(Val(strActualNum) + Val(1))
                End If

            Else
                If CStr(Val(strActualNum) - Val(1)) < 0 Then
                    txtSiteCode.Text += CStr(9)

                Else
                    txtSiteCode.Text += CStr(Val(strActualNum) - Val(1))
                End If

            End If

        Next i


    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        End
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        ' The key is trimmed here and in ValidLicence, but the untrimmed text is what gets passed
        ' on and saved.
        If Trim(txtLicenceCode.Text) = "" Then
            MessageBox.Show("Please Enter Licence Key", "Licencing", MessageBoxButtons.OK)
            txtLicenceCode.Focus()
            Exit Sub
        Else
            If ValidLicence() = True Then
                Call SimpleCrypt(txtLicenceCode.Text)
                Call saveUpdateKey(txtLicenceCode.Text)
                End
            Else
                MessageBox.Show("Please Enter Valid Licence Key", "Licencing", MessageBoxButtons.OK)
            End If
        End If

    End Sub

    Private Function ValidLicence() As Boolean
        Call CheckLicenceKey()
        If strKey = Trim(txtLicenceCode.Text) Then
            ValidLicence = True
        Else
            ValidLicence = False
        End If
    End Function

    Private Sub CheckLicenceKey()

        Call GenerateKey(txtSiteCode.Text)

    End Sub

    Private Sub GenerateKey(ByVal Sitecode As String)

        Dim j As Integer
        Dim strEvenDigit As String = ""
        Dim strOddDigit As String = ""
        ' The array has 22 slots (0 to 21). Slots beyond the site code's length stay Nothing and
        ' add nothing to either string.
        Dim arrText(21) As String
        Dim strSum As Int64
        strKey = ""
        For i As Integer = 1 To Len(Sitecode)
            arrText(i - 1) = Mid(Sitecode, i, 1)
        Next

        ' Indexes 0 to 20 are read: 0, 4, 8, 12, 16 and 20 go to strEvenDigit, and the other
        ' fifteen go to strOddDigit.
        For j = 0 To UBound(arrText) - 1
            If j Mod 4 = 0 Then
                strEvenDigit += arrText(j)
            Else
                strOddDigit += arrText(j)
            End If
        Next

        For k As Integer = 1 To Len(strEvenDigit)
            strSum += Val(Mid(strEvenDigit, k, 1))
        Next

        strSum = strSum Mod 10

        For l As Integer = 1 To Len(strOddDigit)
            ' Each key digit is an odd-group digit plus the even-group sum mod 10. With an even
            ' sum of 27 (so 7) and a digit 5, this gives (5+7) mod 10 = 2.
            strKey &= (CDbl(Mid(strOddDigit, l, 1)) + strSum) Mod 10
        Next

    End Sub

End Class
