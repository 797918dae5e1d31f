/* Stand-in for the drag-and-drop calls of Windows' shell32.dll, which Mono on Linux lacks.
 * Mono maps shell32.dll to this library through the <dllmap> entries in src/App.config.
 * It reads the shell's drop block: a header whose first field is the offset of a list of
 * NUL-terminated file names (narrow characters), the list ending with an empty name. */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

int64_t DragAcceptFiles(void *hwnd, int32_t accept)
{
    (void)hwnd;
    (void)accept;
    return 0;
}

/* index -1 gives the number of names; otherwise the index-th name is copied into buffer
 * (at most size - 1 characters and a NUL) and its copied length returned, 0 if there is none. */
int32_t DragQueryFile(const char *hDrop, int32_t index, char *buffer, int32_t size)
{
    const char *name = hDrop + *(const uint32_t *)hDrop;
    int32_t count = 0;
    while (*name != '\0') {
        size_t len = strlen(name);
        if (count == index) {
            if (buffer == NULL || size <= 0)
                return (int32_t)len;
            if (len > (size_t)size - 1)
                len = (size_t)size - 1;
            memcpy(buffer, name, len);
            buffer[len] = '\0';
            return (int32_t)len;
        }
        count++;
        name += len + 1;
    }
    return index == -1 ? count : 0;
}

/* The block was allocated with malloc (Marshal.AllocHGlobal under Mono): release it. */
void DragFinish(void *hDrop)
{
    free(hDrop);
}
