/*
 * Stand-in for the Windows DLLs (kernel32, user32, shell32, mpr) under Mono on Linux:
 * shared declarations of libnorroviowinapi.so. Only the entry points that the
 * program's Declare/DllImport lines name are built. Strings come in as Mono marshals
 * them for CharSet.Ansi and CharSet.Auto on Linux: UTF-8.
 */
#ifndef NORROVIO_WINAPI_H
#define NORROVIO_WINAPI_H

#include <stdint.h>

#define WINAPI_EXPORT __attribute__((visibility("default")))

typedef int BOOL;
typedef uint32_t DWORD;
typedef intptr_t LRESULT;

#define ERROR_SUCCESS            0
#define ERROR_FILE_NOT_FOUND     2
#define ERROR_PATH_NOT_FOUND     3
#define ERROR_ACCESS_DENIED      5
#define ERROR_NOT_ENOUGH_MEMORY  8
#define ERROR_INVALID_PARAMETER  87
#define ERROR_DISK_FULL          112
#define ERROR_INSUFFICIENT_BUFFER 122
#define ERROR_MORE_DATA          234
#define ERROR_MR_MID_NOT_FOUND   317
#define ERROR_NOT_CONNECTED      2250

/* The thread's last error, as kernel32 keeps it (kernel32.c). */
void winapi_set_last_error(DWORD code);
/* Frees an icon that SHGetFileInfo made (shell32.c). */
int winapi_icon_destroy(void *icon);

/* The Windows error code for a C errno value. */
DWORD winapi_error_from_errno(int err);

#endif
