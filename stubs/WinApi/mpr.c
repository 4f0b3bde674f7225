/*
 * Stand-in for the Windows DLL mpr under Mono on Linux (part of libnorroviowinapi.so):
 * WNetGetConnection. Linux has no drive letters; a local name that is the mount point of a
 * network file system (cifs, smb3, nfs) gives the mount's source, in UNC form for SMB shares.
 */
#include <mntent.h>
#include <stdio.h>
#include <string.h>
#include "winapi.h"

WINAPI_EXPORT DWORD WNetGetConnectionA(const char *localName, char *remoteName, DWORD *length)
{
    FILE *mounts = setmntent("/proc/mounts", "r");
    struct mntent *m;
    DWORD result = ERROR_NOT_CONNECTED;
    while (mounts && localName && (m = getmntent(mounts)) != NULL) {
        int smb = !strcmp(m->mnt_type, "cifs") || !strcmp(m->mnt_type, "smb3");
        size_t len = strlen(m->mnt_fsname), i;
        if (strcmp(m->mnt_dir, localName) || !(smb || !strncmp(m->mnt_type, "nfs", 3))) continue;
        if (!remoteName || *length < len + 1) { *length = (DWORD)len + 1; result = ERROR_MORE_DATA; break; }
        for (i = 0; i <= len; i++) remoteName[i] = (smb && m->mnt_fsname[i] == '/') ? '\\' : m->mnt_fsname[i];
        result = ERROR_SUCCESS;
        break;
    }
    if (mounts) endmntent(mounts);
    return result;
}
WINAPI_EXPORT DWORD WNetGetConnection(const char *, char *, DWORD *) __attribute__((alias("WNetGetConnectionA")));
