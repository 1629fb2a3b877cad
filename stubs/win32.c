/*
 * Stand-in for the three Windows DLL entry points that 004_VTEXGUI declares (kernel32 CopyFileA,
 * user32 ReleaseCapture and SendMessageA). Mono loads it through the <dllmap> entries in the
 * program's App.config.
 *
 * CopyFileA copies a regular file for real and honours bFailIfExists; like Windows it takes "\"
 * as a path separator. ReleaseCapture and SendMessageA stand in for the window manager: they
 * accept the caption-drag request and do nothing with it.
 */
#include <fcntl.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <unistd.h>

static char *unix_path(const char *path)
{
    char *copy = strdup(path), *c;
    for (c = copy; *c; c++)
        if (*c == '\\')
            *c = '/';
    return copy;
}

/* Returns nonzero on success. The flag is read as a 32-bit value: the callers pass Integer or Long. */
long CopyFileA(const char *existing_file, const char *new_file, int fail_if_exists)
{
    char *from = unix_path(existing_file), *to = unix_path(new_file), buffer[65536];
    int in = -1, out = -1, ok = 0;
    ssize_t n = 0;
    struct stat source;

    if (stat(from, &source) == 0 && S_ISREG(source.st_mode))
        in = open(from, O_RDONLY);
    if (in >= 0)
        out = open(to, O_WRONLY | O_CREAT | O_TRUNC | (fail_if_exists ? O_EXCL : 0), 0644);
    if (out >= 0) {
        while ((n = read(in, buffer, sizeof buffer)) > 0)
            if (write(out, buffer, (size_t)n) != n) {
                n = -1;
                break;
            }
        ok = n == 0;
    }
    if (in >= 0)
        close(in);
    if (out >= 0)
        close(out);
    free(from);
    free(to);
    return ok;
}

int ReleaseCapture(void)
{
    return 1;
}

int SendMessageA(int hwnd, int msg, int wparam, void *lparam)
{
    return 0;
}
