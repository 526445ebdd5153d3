/*
 * Stand-in for the Windows shell's folder browser (shell32.dll), built as libshell32.so for Mono.
 * Only the two functions that SDADemo's and StartDemo's Declare statements call are here.
 * SHBrowseForFolder stands for the person's choice in the shell's dialog: the folder named in
 * the environment variable SHELL_BROWSE_FOLDER is "chosen", and without it the dialog counts as
 * cancelled (0). The callers pass the ID list as an Int32, so it is handed out below 2 GiB.
 */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <sys/mman.h>

#define MAX_PATH 260

int32_t SHBrowseForFolder(void *lpbi)
{
    const char *folder = getenv("SHELL_BROWSE_FOLDER");
    size_t size;
    char *list;

    (void)lpbi;
    if (folder == NULL)
        return 0;
    /* The block starts with its own size, so that CoTaskMemFree can release it. */
    size = sizeof(uint32_t) + strlen(folder) + 1;
    list = mmap(NULL, size, PROT_READ | PROT_WRITE, MAP_PRIVATE | MAP_ANONYMOUS | MAP_32BIT, -1, 0);
    if (list == MAP_FAILED)
        return 0;
    *(uint32_t *)list = (uint32_t)size;
    strcpy(list + sizeof(uint32_t), folder);
    return (int32_t)(intptr_t)list;
}

int32_t SHGetPathFromIDList(int32_t pidList, char *lpBuffer)
{
    const char *folder = (const char *)(intptr_t)(uint32_t)pidList + sizeof(uint32_t);

    strncpy(lpBuffer, folder, MAX_PATH - 1);
    lpBuffer[MAX_PATH - 1] = '\0';
    return 1;
}
