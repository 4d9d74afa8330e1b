/* Stand-in for Windows' Srclient.dll, built as libSrclient.so: SRRemoveRestorePoint removes a
   restore point from the folder $SRM_STATE/restorepoints that stubs/WindowsHost.vb keeps. */
#include <stdio.h>
#include <stdlib.h>
#include <unistd.h>

#define ERROR_SUCCESS 0
#define ERROR_INVALID_DATA 13

int SRRemoveRestorePoint(int sequence)
{
    char path[4096];
    const char *state = getenv("SRM_STATE");
    if (state == NULL)
        return ERROR_INVALID_DATA;
    snprintf(path, sizeof path, "%s/restorepoints/%d", state, sequence);
    return unlink(path) == 0 ? ERROR_SUCCESS : ERROR_INVALID_DATA;
}
