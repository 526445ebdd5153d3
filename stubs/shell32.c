/*
 * Stand-in for the Windows shell's folder browser (shell32.dll), built as libshell32.so for Mono.
 * Only the two functions that SDADemo's and StartDemo's Declare statements call are here.
 * SHBrowseForFolder stands for the person's choice in the shell's dialog: the folder named in
 * the environment variable SHELL_BROWSE_FOLDER is "chosen", and without it the dialog counts as
 * cancelled (0). The callers pass the ID list as an Int32, so it is handed out below 2 GiB: the
 * block is asked for at low addresses in turn, which x86-64 and Arm alike take when they are free.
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
    uintptr_t hint;
    char *list = MAP_FAILED;

    (void)lpbi;
    if (folder == NULL)
        return 0;
    /* The block starts with its own size, so that CoTaskMemFree can release it. */
    size = sizeof(uint32_t) + strlen(folder) + 1;
    for (hint = 0x10000000; hint < 0x80000000 && list == MAP_FAILED; hint += 0x10000000) {
        list = mmap((void *)hint, size, PROT_READ | PROT_WRITE, MAP_PRIVATE | MAP_ANONYMOUS, -1, 0);
        if (list != MAP_FAILED && (uintptr_t)list + size > 0x80000000) {
            munmap(list, size);
            list = MAP_FAILED;
        }
    }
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
