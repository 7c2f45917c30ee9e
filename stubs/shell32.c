/* Stand-in for Windows' shell32.dll, which Mono cannot load on other systems. The build compiles
 * it to libshell32.so beside CleanMe.exe. It holds the one call that Form1 declares,
 * SHEmptyRecycleBinA, and empties the user's freedesktop Trash, the recycle bin of this system. */
#define _XOPEN_SOURCE 500
#include <ftw.h>
#include <stdio.h>
#include <stdlib.h>
#include <unistd.h>

static int failed;

static int remove_entry(const char *path, const struct stat *sb, int type, struct FTW *ftw)
{
    (void)sb;
    (void)type;
    if (ftw->level > 0 && remove(path) != 0)
        failed = 1;
    return 0;
}

static void empty_folder(const char *trash, const char *name)
{
    char path[4096];
    snprintf(path, sizeof path, "%s/%s", trash, name);
    if (access(path, F_OK) == 0 && nftw(path, remove_entry, 16, FTW_DEPTH | FTW_PHYS) != 0)
        failed = 1;
}

/* Returns 0 on success, else E_FAIL. This system has one recycle bin, so an empty or null root
 * path (every drive) empties it; the flags only hide progress, which there is none of. */
int SHEmptyRecycleBinA(int hWnd, const char *pszRootPath, int dwFlags)
{
    char trash[4096];
    const char *data = getenv("XDG_DATA_HOME");
    const char *home = getenv("HOME");
    (void)hWnd;
    (void)pszRootPath;
    (void)dwFlags;
    if (data != NULL && *data != '\0')
        snprintf(trash, sizeof trash, "%s/Trash", data);
    else
        snprintf(trash, sizeof trash, "%s/.local/share/Trash", home != NULL ? home : "");
    failed = 0;
    empty_folder(trash, "files");
    empty_folder(trash, "info");
    return failed ? (int)0x80004005 : 0;
}
