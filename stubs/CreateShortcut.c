/* A stand-in for CreateShortcut.dll: CreateLink makes the shortcut as a symbolic link at the target, pointing to the source file. */
#include <string.h>
#include <unistd.h>

static void unix_path(char *path)
{
    for (; *path; path++)
        if (*path == '\\')
            *path = '/';
}

int CreateLink(const char *shortcut_folder, const char *source, const char *target)
{
    char from[4096], to[4096];
    (void)shortcut_folder;
    strncpy(from, source, sizeof from - 1);
    from[sizeof from - 1] = 0;
    strncpy(to, target, sizeof to - 1);
    to[sizeof to - 1] = 0;
    unix_path(from);
    unix_path(to);
    unlink(to);
    return symlink(from, to) == 0;
}
