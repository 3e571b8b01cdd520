/* Stand-in for the Windows shell32.dll exports the code calls. SHFileOperation does FO_DELETE:
   with FOF_ALLOWUNDO the path moves to the desktop trash (~/.local/share/Trash/files), else it
   is removed. SHGetStockIconInfo has no icons to give and fails, as Windows does without them. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <libgen.h>

#define FO_DELETE 3
#define FOF_ALLOWUNDO 0x40
#define E_FAIL ((int)0x80004005)

/* The layout the caller declares (WinAPI.SHFILEOPSTRUCT): Integer flags, Integer aborted flag. */
typedef struct {
    void *hwnd;
    int32_t wFunc;
    const char *pFrom;
    const char *pTo;
    int32_t fFlags;
    int32_t fAnyOperationsAborted;
    void *hNameMappings;
    const char *lpszProgressTitle;
} SHFILEOPSTRUCT;

static int trash(const char *path) {
    char dir[4096], target[4400], copy[4096];
    const char *home = getenv("HOME");
    if (!home) return -1;
    snprintf(dir, sizeof dir, "%s/.local", home); mkdir(dir, 0700);
    snprintf(dir, sizeof dir, "%s/.local/share", home); mkdir(dir, 0700);
    snprintf(dir, sizeof dir, "%s/.local/share/Trash", home); mkdir(dir, 0700);
    snprintf(dir, sizeof dir, "%s/.local/share/Trash/files", home); mkdir(dir, 0700);
    strncpy(copy, path, sizeof copy - 1); copy[sizeof copy - 1] = 0;
    snprintf(target, sizeof target, "%s/%s", dir, basename(copy));
    return rename(path, target);
}

int SHFileOperation(SHFILEOPSTRUCT *op) {
    if (op->wFunc != FO_DELETE || op->pFrom == NULL) return 0x7C; /* DE_INVALIDFILES */
    /* pFrom is a list of names, each ended by a null, the list by an empty name. Mono's string
       marshalling ends the text at its first null, so only the first name arrives, and the
       bytes after its null are not the caller's (garbage behind a multibyte name): that one
       name is the list. */
    char path[4096];
    strncpy(path, op->pFrom, sizeof path - 1); path[sizeof path - 1] = 0;
    for (char *c = path; *c; c++) if (*c == '\\') *c = '/';
    struct stat st;
    if (stat(path, &st) != 0) return 2; /* ERROR_FILE_NOT_FOUND */
    if ((op->fFlags & FOF_ALLOWUNDO) ? trash(path) : remove(path)) return 0x78; /* DE_ACCESSDENIEDSRC */
    return 0;
}

int SHGetStockIconInfo(unsigned id, unsigned flags, void *info) { return E_FAIL; }
