/* Stand-in for the Windows advapi32.dll token exports the code calls. There is no UAC here:
   the process token opens, reports virtualization off, and refuses to change it. */
#include <stdint.h>

#define TokenVirtualizationEnabled 24

int OpenProcessToken(void *process, int access, void **token) {
    *token = (void *)(intptr_t)4;
    return 1;
}

int GetTokenInformation(void *token, int infoClass, int *info, int length, int *returnLength) {
    if (infoClass != TokenVirtualizationEnabled || length < 4) return 0;
    *info = 0;
    *returnLength = 4;
    return 1;
}

int SetTokenInformation(void *token, unsigned infoClass, int *info, int length) { return 0; }
