/*
 * Stand-in for the Windows DLL kernel32 under Mono on Linux (part of libnorroviowinapi.so).
 * Only the entry points that the program's Declare/DllImport lines name:
 *   GetPrivateProfileString(A) / WritePrivateProfileString(A): real INI reads and writes
 *     (the licence file NORROVIO-License.txt, a UTF-16LE file with byte order mark, and the
 *     updater's INI files);
 *   GetVolumeInformation(A): the serial comes from /etc/machine-id (all drive letters are the
 *     one Linux root volume);
 *   GetLastError / SetLastError / FormatMessage(A): the thread's last error and its text;
 *   GlobalAlloc / GlobalLock / GlobalUnlock / GlobalFree: memory blocks over malloc.
 * Strings are UTF-8 (Mono marshals CharSet.Ansi and CharSet.Auto so on Linux); the undecorated
 * names take the same strings as the "A" names, as Mono binds them first.
 */
#include <errno.h>
#include <fcntl.h>
#include <iconv.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/statvfs.h>
#include <unistd.h>
#include "winapi.h"

/* ---- last error ---- */

static __thread DWORD last_error;

void winapi_set_last_error(DWORD code) { last_error = code; }

WINAPI_EXPORT DWORD GetLastError(void) { return last_error; }
WINAPI_EXPORT void SetLastError(DWORD code) { last_error = code; }

DWORD winapi_error_from_errno(int err)
{
    switch (err) {
    case 0: return ERROR_SUCCESS;
    case ENOENT: case ENOTDIR: return ERROR_PATH_NOT_FOUND;
    case EACCES: case EPERM: case EROFS: case EISDIR: return ERROR_ACCESS_DENIED;
    case ENOMEM: return ERROR_NOT_ENOUGH_MEMORY;
    case ENOSPC: return ERROR_DISK_FULL;
    default: return ERROR_INVALID_PARAMETER;
    }
}

/* ---- INI files ---- */

typedef struct { const char *s; size_t len; size_t full; } line_t;   /* full = len + line end */
typedef struct { char *d; size_t n, cap; } buf_t;

static void put(buf_t *b, const char *s, size_t n)
{
    if (b->n + n + 1 > b->cap) {
        b->cap = (b->n + n + 1) * 2;
        b->d = realloc(b->d, b->cap);
    }
    memcpy(b->d + b->n, s, n);
    b->n += n;
    b->d[b->n] = 0;
}

static void puts_(buf_t *b, const char *s) { put(b, s, strlen(s)); }

/* Converts between encodings with iconv; the result is NUL-ended. */
static char *convert(const char *to, const char *from, const char *in, size_t inlen, size_t *outlen)
{
    iconv_t cd = iconv_open(to, from);
    size_t cap = inlen * 2 + 4, left = cap;
    char *out = malloc(cap), *op = out, *ip = (char *)in;
    iconv(cd, &ip, &inlen, &op, &left);
    iconv_close(cd);
    *outlen = cap - left;
    out[*outlen] = 0;
    return out;
}

/*
 * Reads the whole file as UTF-8 text; returns NULL with errno set when it cannot be read.
 * A file that begins with the UTF-16LE byte order mark is a Unicode INI file (as Windows
 * treats it): its text is converted, and *unicode tells the writer to keep the format.
 */
static char *read_file(const char *path, size_t *len, int *unicode)
{
    FILE *f = fopen(path, "rb");
    buf_t b = {0};
    char chunk[4096], *text;
    size_t n;
    if (!f) return NULL;
    put(&b, "", 0);
    while ((n = fread(chunk, 1, sizeof chunk, f)) > 0) put(&b, chunk, n);
    fclose(f);
    *unicode = b.n >= 2 && (unsigned char)b.d[0] == 0xFF && (unsigned char)b.d[1] == 0xFE;
    if (!*unicode) { *len = b.n; return b.d; }
    text = convert("UTF-8", "UTF-16LE", b.d + 2, b.n - 2, len);
    free(b.d);
    return text;
}

/* Splits text into lines; the line ends (\n or \r\n) are not part of len. */
static line_t *split_lines(const char *text, size_t len, size_t *count)
{
    line_t *lines = NULL;
    size_t n = 0, pos = 0;
    while (pos < len) {
        const char *nl = memchr(text + pos, '\n', len - pos);
        size_t end = nl ? (size_t)(nl - text) : len;
        size_t full = (nl ? end + 1 : end) - pos;
        size_t l = end - pos;
        if (l > 0 && text[end - 1] == '\r') l--;
        lines = realloc(lines, (n + 1) * sizeof *lines);
        lines[n].s = text + pos; lines[n].len = l; lines[n].full = full;
        n++;
        pos += full;
    }
    *count = n;
    return lines;
}

static void trim(const char **s, size_t *len)
{
    while (*len && (**s == ' ' || **s == '\t')) { (*s)++; (*len)--; }
    while (*len && ((*s)[*len - 1] == ' ' || (*s)[*len - 1] == '\t')) (*len)--;
}

/* A "[name]" line: gives the trimmed name. */
static int section_name(const line_t *l, const char **name, size_t *nlen)
{
    const char *s = l->s, *close;
    size_t len = l->len;
    trim(&s, &len);
    if (len == 0 || s[0] != '[') return 0;
    close = memchr(s, ']', len);
    if (!close) return 0;
    *name = s + 1; *nlen = (size_t)(close - s - 1);
    trim(name, nlen);
    return 1;
}

/* A "key=value" line: gives the trimmed key and value. */
static int key_value(const line_t *l, const char **key, size_t *klen, const char **val, size_t *vlen)
{
    const char *eq = memchr(l->s, '=', l->len);
    if (!eq) return 0;
    *key = l->s; *klen = (size_t)(eq - l->s);
    *val = eq + 1; *vlen = l->len - *klen - 1;
    trim(key, klen);
    trim(val, vlen);
    return *klen > 0;
}

static int same(const char *a, size_t alen, const char *b)
{
    return strlen(b) == alen && strncasecmp(a, b, alen) == 0;
}

/* Finds the first section named app: its header line and the line after its last line. */
static int find_section(const line_t *lines, size_t count, const char *app, size_t *head, size_t *end)
{
    const char *name; size_t nlen, i;
    for (i = 0; i < count; i++) {
        if (section_name(&lines[i], &name, &nlen) && same(name, nlen, app)) {
            *head = i;
            for (i++; i < count && !section_name(&lines[i], &name, &nlen); i++) {}
            *end = i;
            return 1;
        }
    }
    return 0;
}

/* Copies a list of NUL-ended names to the caller's buffer, ended by one more NUL. */
static DWORD copy_list(const buf_t *list, char *out, DWORD size)
{
    if (size == 0) return 0;
    if (size < 2) { out[0] = 0; return 0; }
    if (list->n + 1 <= size) {
        if (list->n) memcpy(out, list->d, list->n);
        out[list->n] = 0;
        if (list->n == 0) out[1] = 0;
        return (DWORD)list->n;
    }
    memcpy(out, list->d, size - 2);
    out[size - 2] = 0; out[size - 1] = 0;
    winapi_set_last_error(ERROR_MORE_DATA);
    return size - 2;
}

static DWORD copy_value(const char *val, size_t len, char *out, DWORD size)
{
    if (size == 0) return 0;
    if (len > size - 1) len = size - 1;
    memcpy(out, val, len);
    out[len] = 0;
    return (DWORD)len;
}

/*
 * app NULL: all section names; key NULL: all key names of the section; else the key's value
 * without surrounding blanks or one pair of quotes, or the default without trailing blanks.
 */
WINAPI_EXPORT DWORD GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                                             char *out, DWORD size, const char *file)
{
    size_t len = 0, count = 0, head, end, i;
    int unicode;
    char *text = file ? read_file(file, &len, &unicode) : NULL;
    line_t *lines = text ? split_lines(text, len, &count) : NULL;
    const char *name, *val = NULL; size_t nlen, vlen = 0;
    DWORD result;

    winapi_set_last_error(text ? ERROR_SUCCESS : ERROR_FILE_NOT_FOUND);
    if (!app || !key) {
        buf_t list = {0};
        put(&list, "", 0);
        if (!app) {
            for (i = 0; i < count; i++)
                if (section_name(&lines[i], &name, &nlen)) { put(&list, name, nlen); put(&list, "", 1); }
        } else if (find_section(lines, count, app, &head, &end)) {
            for (i = head + 1; i < end; i++)
                if (key_value(&lines[i], &name, &nlen, &val, &vlen)) { put(&list, name, nlen); put(&list, "", 1); }
        }
        result = out ? copy_list(&list, out, size) : 0;
        free(list.d);
    } else {
        int found = 0;
        if (find_section(lines, count, app, &head, &end)) {
            for (i = head + 1; i < end && !found; i++)
                found = key_value(&lines[i], &name, &nlen, &val, &vlen) && same(name, nlen, key);
        }
        if (found) {
            if (vlen >= 2 && (val[0] == '"' || val[0] == '\'') && val[vlen - 1] == val[0]) { val++; vlen -= 2; }
        } else {
            val = def ? def : "";
            vlen = strlen(val);
            while (vlen && val[vlen - 1] == ' ') vlen--;
        }
        result = out ? copy_value(val, vlen, out, size) : 0;
    }
    free(lines);
    free(text);
    return result;
}
WINAPI_EXPORT DWORD GetPrivateProfileString(const char *, const char *, const char *, char *, DWORD, const char *)
    __attribute__((alias("GetPrivateProfileStringA")));

/* Copies a line with its own line end; a last line without one gets "\r\n". */
static void put_line(buf_t *b, const line_t *l)
{
    put(b, l->s, l->full);
    if (l->full == l->len) puts_(b, "\r\n");
}

static void put_pair(buf_t *b, const char *key, const char *value)
{
    puts_(b, key); puts_(b, "="); puts_(b, value); puts_(b, "\r\n");
}

/*
 * Sets key=value in section app (both made when missing); value NULL deletes the key,
 * key NULL deletes the section. The file is rewritten with its other lines unchanged.
 */
WINAPI_EXPORT BOOL WritePrivateProfileStringA(const char *app, const char *key, const char *value, const char *file)
{
    size_t len = 0, count = 0, head = 0, end = 0, i, keyline = (size_t)-1, last;
    char *text;
    line_t *lines;
    buf_t out = {0};
    int has_section, changed = 0, fd, unicode = 0;
    const char *name, *val; size_t nlen, vlen;

    if (!file) { winapi_set_last_error(ERROR_INVALID_PARAMETER); return 0; }
    if (!app) { winapi_set_last_error(ERROR_SUCCESS); return 1; }   /* a flush: nothing is cached */
    text = read_file(file, &len, &unicode);
    if (!text) { text = strdup(""); len = 0; }
    lines = split_lines(text, len, &count);
    has_section = find_section(lines, count, app, &head, &end);
    if (has_section && key)
        for (i = head + 1; i < end && keyline == (size_t)-1; i++)
            if (key_value(&lines[i], &name, &nlen, &val, &vlen) && same(name, nlen, key)) keyline = i;

    put(&out, "", 0);
    if (!has_section) {
        for (i = 0; i < count; i++) put_line(&out, &lines[i]);
        if (key && value) {
            puts_(&out, "["); puts_(&out, app); puts_(&out, "]\r\n");
            put_pair(&out, key, value);
            changed = 1;
        }
    } else {
        last = head;                                   /* last non-blank line of the section */
        for (i = head + 1; i < end; i++) {
            const char *s = lines[i].s; size_t l = lines[i].len;
            trim(&s, &l);
            if (l) last = i;
        }
        for (i = 0; i < count; i++) {
            if (!key && i >= head && i < end) { changed = 1; continue; }
            if (i == keyline) {
                changed = 1;
                if (value) put_pair(&out, key, value);
                continue;
            }
            put_line(&out, &lines[i]);
            if (i == last && key && value && keyline == (size_t)-1) { put_pair(&out, key, value); changed = 1; }
        }
    }

    if (changed && unicode) {
        size_t n;
        char *wide = convert("UTF-16LE", "UTF-8", out.d, out.n, &n);
        out.n = 0;
        put(&out, "\xFF\xFE", 2);
        put(&out, wide, n);
        free(wide);
    }
    if (changed) {
        fd = open(file, O_WRONLY | O_CREAT | O_TRUNC, 0666);
        if (fd < 0 || write(fd, out.d, out.n) != (ssize_t)out.n) {
            winapi_set_last_error(winapi_error_from_errno(errno));
            if (fd >= 0) close(fd);
            free(out.d); free(lines); free(text);
            return 0;
        }
        close(fd);
    }
    free(out.d); free(lines); free(text);
    winapi_set_last_error(ERROR_SUCCESS);
    return 1;
}
WINAPI_EXPORT BOOL WritePrivateProfileString(const char *, const char *, const char *, const char *)
    __attribute__((alias("WritePrivateProfileStringA")));

/* ---- volume ---- */

/* The serial of the volume: the first eight hex digits of the machine id, else the file system id. */
static DWORD volume_serial(void)
{
    char id[9] = {0};
    FILE *f = fopen("/etc/machine-id", "r");
    struct statvfs st;
    if (f) {
        size_t n = fread(id, 1, 8, f);
        fclose(f);
        if (n == 8) return (DWORD)strtoul(id, NULL, 16);
    }
    return statvfs("/", &st) == 0 ? (DWORD)st.f_fsid : 0;
}

/* Every drive letter is the Linux root volume; it has no label and no file-system name here. */
WINAPI_EXPORT BOOL GetVolumeInformationA(const char *root, char *volName, DWORD volNameSize, DWORD *serial,
                                         DWORD *maxComponentLength, DWORD *fsFlags, char *fsName, DWORD fsNameSize)
{
    struct statvfs st;
    (void)root;
    if (volName && volNameSize) volName[0] = 0;
    if (fsName && fsNameSize) fsName[0] = 0;
    if (serial) *serial = volume_serial();
    if (maxComponentLength) *maxComponentLength = statvfs("/", &st) == 0 ? (DWORD)st.f_namemax : 255;
    if (fsFlags) *fsFlags = 0x3;   /* FILE_CASE_SENSITIVE_SEARCH | FILE_CASE_PRESERVED_NAMES */
    winapi_set_last_error(ERROR_SUCCESS);
    return 1;
}
WINAPI_EXPORT BOOL GetVolumeInformation(const char *, char *, DWORD, DWORD *, DWORD *, DWORD *, char *, DWORD)
    __attribute__((alias("GetVolumeInformationA")));

/* ---- messages ---- */

#define FORMAT_MESSAGE_ALLOCATE_BUFFER 0x100
#define FORMAT_MESSAGE_FROM_SYSTEM     0x1000

static const struct { DWORD code; const char *text; } messages[] = {
    { ERROR_SUCCESS, "The operation completed successfully." },
    { ERROR_FILE_NOT_FOUND, "The system cannot find the file specified." },
    { ERROR_PATH_NOT_FOUND, "The system cannot find the path specified." },
    { ERROR_ACCESS_DENIED, "Access is denied." },
    { ERROR_NOT_ENOUGH_MEMORY, "Not enough memory resources are available to process this command." },
    { ERROR_INVALID_PARAMETER, "The parameter is incorrect." },
    { ERROR_DISK_FULL, "There is not enough space on the disk." },
    { ERROR_INSUFFICIENT_BUFFER, "The data area passed to a system call is too small." },
    { ERROR_MORE_DATA, "More data is available." },
    { ERROR_NOT_CONNECTED, "This network connection does not exist." },
};

/*
 * The system text of an error code that this library sets. With FORMAT_MESSAGE_ALLOCATE_BUFFER
 * buffer points to a char* that receives a malloc'd text (Mono frees it); else it is the buffer.
 */
WINAPI_EXPORT DWORD FormatMessageA(DWORD flags, const void *source, DWORD messageId, DWORD languageId,
                                   char *buffer, DWORD size, void *arguments)
{
    const char *text = NULL;
    size_t i, len;
    (void)source; (void)languageId; (void)arguments;
    if (flags & FORMAT_MESSAGE_FROM_SYSTEM)
        for (i = 0; i < sizeof messages / sizeof messages[0]; i++)
            if (messages[i].code == messageId) text = messages[i].text;
    if (!text) { winapi_set_last_error(ERROR_MR_MID_NOT_FOUND); return 0; }
    len = strlen(text) + 2;                                     /* with "\r\n" */
    if (flags & FORMAT_MESSAGE_ALLOCATE_BUFFER) {
        char *p = malloc(len + 1);
        if (!p) { winapi_set_last_error(ERROR_NOT_ENOUGH_MEMORY); return 0; }
        *(char **)buffer = p;
        buffer = p;
    } else if (len + 1 > size) {
        winapi_set_last_error(ERROR_INSUFFICIENT_BUFFER);
        return 0;
    }
    snprintf(buffer, len + 1, "%s\r\n", text);
    return (DWORD)len;
}
WINAPI_EXPORT DWORD FormatMessage(DWORD, const void *, DWORD, DWORD, char *, DWORD, void *)
    __attribute__((alias("FormatMessageA")));

/* ---- global memory: a handle is the block's address, and the block never moves ---- */

#define GMEM_ZEROINIT 0x40

WINAPI_EXPORT void *GlobalAlloc(DWORD flags, DWORD bytes)
{
    void *p = (flags & GMEM_ZEROINIT) ? calloc(1, bytes ? bytes : 1) : malloc(bytes ? bytes : 1);
    winapi_set_last_error(p ? ERROR_SUCCESS : ERROR_NOT_ENOUGH_MEMORY);
    return p;
}

WINAPI_EXPORT void *GlobalLock(void *mem) { return mem; }

/* Returns FALSE with no error: the block is no longer locked. */
WINAPI_EXPORT BOOL GlobalUnlock(void *mem) { (void)mem; winapi_set_last_error(ERROR_SUCCESS); return 0; }

WINAPI_EXPORT void *GlobalFree(void *mem) { free(mem); return NULL; }
