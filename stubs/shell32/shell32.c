/* Stand-in for the three shell32.dll calls of the file-transfer window's drop job, built off
 * Windows as libshell32.so and libShell32.so. A drop block is a DROPFILES header followed, at
 * pFiles, by NUL-separated names (8-bit, or 16-bit when fWide is set) that end with an empty one.
 * Names are handed back with '\' separators, as the Windows shell gives them. */
#include <stdint.h>
#include <stdlib.h>

typedef struct {
    uint32_t pFiles;
    int32_t x, y;
    int32_t fNC;
    int32_t fWide;
} DROPFILES;

/* Nothing to register: no Windows shell sends WM_DROPFILES here. */
long DragAcceptFiles(void *hwnd, int accept)
{
    (void)hwnd;
    (void)accept;
    return 0;
}

static unsigned unit(const DROPFILES *drop, const char *at, size_t i)
{
    return drop->fWide ? ((const uint16_t *)at)[i] : (unsigned char)at[i];
}

/* With ifile -1 (0xFFFFFFFF) returns the count of names; else copies name ifile into fname
 * (at most fnsize - 1 characters) and returns its length, or 0 past the last name. */
unsigned DragQueryFile(void *hdrop, unsigned ifile, char *fname, unsigned fnsize)
{
    const DROPFILES *drop = hdrop;
    const char *at = (const char *)hdrop + drop->pFiles;
    unsigned n = 0;
    size_t i = 0;
    if (fname && fnsize)
        fname[0] = 0;
    while (unit(drop, at, i)) {
        size_t len = 0;
        while (unit(drop, at, i + len))
            len++;
        if (n == ifile) {
            if (fname && fnsize) {
                size_t k;
                for (k = 0; k < len && k + 1 < fnsize; k++) {
                    unsigned c = unit(drop, at, i + k);
                    fname[k] = c == '/' ? '\\' : (char)c;
                }
                fname[k] = 0;
            }
            return (unsigned)len;
        }
        n++;
        i += len + 1;
    }
    return ifile == 0xFFFFFFFFu ? n : 0;
}

void DragFinish(void *hdrop)
{
    free(hdrop);
}
