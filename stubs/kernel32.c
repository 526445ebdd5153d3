/*
 * Stand-in for kernel32.dll's GetWindowsDirectoryA, built as libkernel32.so for Mono. StartDemo
 * asks it for the Windows folder to find the GAC folder. It answers with the folder in the
 * environment variable WINDIR, as Windows sets it, and returns 0 when there is none or it does
 * not fit the buffer.
 */
#include <stdlib.h>
#include <string.h>

unsigned int GetWindowsDirectoryA(char *lpBuffer, unsigned int uSize)
{
    const char *folder = getenv("WINDIR");
    size_t length;

    if (folder == NULL)
        return 0;
    length = strlen(folder);
    if (length >= uSize)
        return 0;
    memcpy(lpBuffer, folder, length + 1);
    return (unsigned int)length;
}
