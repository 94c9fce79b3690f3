/* Stand-in for the one call that the program makes into the Windows DLL kernel32.dll, which
 * can't be had here: GetVolumeInformation, as frmIssueSiteCode declares it (Ansi strings).
 * Whatever drive is asked for, it answers with the serial of this machine's root file system
 * (the file system id that statvfs gives for "/"). Mono loads it through the dllmap in the
 * program's .config. */
#include <sys/statvfs.h>

int GetVolumeInformation(const char *path, char *volume_name, unsigned int volume_name_size,
                         unsigned int *serial, unsigned int *max_component_length,
                         unsigned int *flags, char *fs_name, unsigned int fs_name_size)
{
    struct statvfs st;
    (void)path;
    if (statvfs("/", &st) != 0)
        return 0;
    if (serial)
        *serial = (unsigned int)st.f_fsid;
    if (max_component_length)
        *max_component_length = (unsigned int)st.f_namemax;
    if (flags)
        *flags = 0;
    if (volume_name && volume_name_size > 0)
        volume_name[0] = '\0';
    if (fs_name && fs_name_size > 0)
        fs_name[0] = '\0';
    return 1;
}
