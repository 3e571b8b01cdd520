/* Stand-in for the Windows kernel32.dll exports the code calls (FindFirstFile, FindNextFile,
   FindClose, GetCurrentProcess, CloseHandle), over POSIX opendir/fnmatch. Strings and the find
   data come in the ANSI layout (UTF-8 here), as Mono marshals CharSet.Auto on Linux. */
#define _GNU_SOURCE
#include <dirent.h>
#include <stdio.h>
#include <fnmatch.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>

#define INVALID_HANDLE_VALUE ((void *)(intptr_t)-1)
#define FILE_ATTRIBUTE_DIRECTORY 0x10
#define FILE_ATTRIBUTE_NORMAL 0x80

typedef struct { uint32_t lo, hi; } FILETIME;
typedef struct {
    uint32_t dwFileAttributes;
    FILETIME ftCreationTime, ftLastAccessTime, ftLastWriteTime;
    uint32_t nFileSizeHigh, nFileSizeLow, dwReserved0, dwReserved1;
    char cFileName[260];
    char cAlternateFileName[14];
} WIN32_FIND_DATAA;

typedef struct { DIR *dir; char folder[4096]; char pattern[260]; } FIND;

static void to_unix(char *s) { for (; *s; s++) if (*s == '\\') *s = '/'; }

/* Windows "*.*" matches every name, with or without a dot. */
static int matches(const char *pattern, const char *name) {
    return strcmp(pattern, "*.*") == 0 || fnmatch(pattern, name, FNM_CASEFOLD) == 0;
}

static int next(FIND *f, WIN32_FIND_DATAA *data) {
    struct dirent *e;
    while ((e = readdir(f->dir)) != NULL) {
        if (!matches(f->pattern, e->d_name)) continue;
        char full[4400];
        struct stat st;
        snprintf(full, sizeof full, "%s/%s", f->folder, e->d_name);
        memset(data, 0, sizeof *data);
        if (stat(full, &st) == 0) {
            data->dwFileAttributes = S_ISDIR(st.st_mode) ? FILE_ATTRIBUTE_DIRECTORY : FILE_ATTRIBUTE_NORMAL;
            data->nFileSizeLow = (uint32_t)st.st_size;
            data->nFileSizeHigh = (uint32_t)((uint64_t)st.st_size >> 32);
        }
        strncpy(data->cFileName, e->d_name, sizeof data->cFileName - 1);
        return 1;
    }
    return 0;
}

void *FindFirstFile(const char *path, WIN32_FIND_DATAA *data) {
    FIND *f = calloc(1, sizeof *f);
    strncpy(f->folder, path, sizeof f->folder - 1);
    to_unix(f->folder);
    char *slash = strrchr(f->folder, '/');
    if (slash) { strncpy(f->pattern, slash + 1, sizeof f->pattern - 1); *slash = 0; }
    else { strncpy(f->pattern, f->folder, sizeof f->pattern - 1); strcpy(f->folder, "."); }
    if (!*f->folder) strcpy(f->folder, "/");
    f->dir = opendir(f->folder);
    if (!f->dir || !next(f, data)) {
        if (f->dir) closedir(f->dir);
        free(f);
        return INVALID_HANDLE_VALUE;
    }
    return f;
}

int FindNextFile(void *handle, WIN32_FIND_DATAA *data) {
    if (handle == NULL || handle == INVALID_HANDLE_VALUE) return 0;
    return next((FIND *)handle, data);
}

int FindClose(void *handle) {
    if (handle == NULL || handle == INVALID_HANDLE_VALUE) return 0;
    closedir(((FIND *)handle)->dir);
    free(handle);
    return 1;
}

/* The pseudo-handle of the current process, as on Windows. */
void *GetCurrentProcess(void) { return INVALID_HANDLE_VALUE; }

/* Handles from the other stand-ins (the process token) hold nothing: closing succeeds unless the
   handle is null, which Windows refuses as invalid. */
int CloseHandle(void *handle) { return handle != NULL; }
