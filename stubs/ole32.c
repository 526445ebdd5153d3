/*
 * Stand-in for ole32.dll's CoTaskMemFree, built as libole32.so for Mono. It releases the ID list
 * that the shell32 stand-in's SHBrowseForFolder handed out (a block that starts with its size).
 */
#include <stddef.h>
#include <stdint.h>
#include <sys/mman.h>

void CoTaskMemFree(int32_t hMem)
{
    void *block = (void *)(intptr_t)(uint32_t)hMem;

    if (block != NULL)
        munmap(block, *(uint32_t *)block);
}
