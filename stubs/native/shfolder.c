/* Stand-in for the Windows shfolder.dll export SHGetFolderPath. The public documents folder
   (CSIDL_COMMON_DOCUMENTS) is $HOME/Documents; other folders answer E_INVALIDARG. */
#include <stdlib.h>
#include <string.h>
#include <stdio.h>

#define CSIDL_COMMON_DOCUMENTS 0x2E
#define E_INVALIDARG ((int)0x80070057)

int SHGetFolderPath(void *owner, int folder, void *token, int flags, char *path) {
    const char *home = getenv("HOME");
    path[0] = 0;
    if ((folder & 0xFF) != CSIDL_COMMON_DOCUMENTS || home == NULL) return E_INVALIDARG;
    snprintf(path, 260, "%s/Documents", home);
    return 0;
}
