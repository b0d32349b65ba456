/*
 * Stand-in for the one function of the Windows shell32.dll that Doc-Manager calls:
 * SHFileOperationA with FO_COPY, which the backup uses to copy the files of the database folder
 * (pFrom) into the backup folder (pTo). Mono loads it for "shell32.dll" as libshell32.so from
 * LD_LIBRARY_PATH. Paths come with Windows backslashes and end in a double NUL.
 */
#include <dirent.h>
#include <stdio.h>
#include <string.h>
#include <sys/stat.h>

typedef struct {
    int hwnd;
    int wFunc;
    const char *pFrom;
    const char *pTo;
    short fFlags;
    int fAnyOperationsAborted;
    int hNameMappings;
    const char *lpszProgressTitle;
} SHFILEOPSTRUCT;

#define FO_COPY 2

static void unix_path(const char *from, char *to, size_t size) {
    snprintf(to, size, "%s", from);
    for (char *c = to; *c; c++)
        if (*c == '\\') *c = '/';
}

static void make_dirs(char *path) {
    for (char *c = path + 1; *c; c++)
        if (*c == '/') { *c = 0; mkdir(path, 0777); *c = '/'; }
    mkdir(path, 0777);
}

static int copy_file(const char *from, const char *to) {
    FILE *in = fopen(from, "rb"), *out = in ? fopen(to, "wb") : NULL;
    char buffer[65536];
    size_t count;
    int failed = !in || !out;
    while (!failed && (count = fread(buffer, 1, sizeof buffer, in)) > 0)
        failed = fwrite(buffer, 1, count, out) != count;
    if (in) fclose(in);
    if (out) fclose(out);
    return failed;
}

int SHFileOperationA(SHFILEOPSTRUCT *operation) {
    char from[4096], to[4096], source[8192], target[8192];
    struct dirent *entry;
    struct stat info;
    int failed = 0;
    if (operation->wFunc != FO_COPY) return 1;
    unix_path(operation->pFrom, from, sizeof from);
    unix_path(operation->pTo, to, sizeof to);
    make_dirs(to);
    DIR *folder = opendir(from);
    if (!folder) return 2;
    while ((entry = readdir(folder)) != NULL) {
        snprintf(source, sizeof source, "%s/%s", from, entry->d_name);
        snprintf(target, sizeof target, "%s/%s", to, entry->d_name);
        if (stat(source, &info) == 0 && S_ISREG(info.st_mode))
            failed |= copy_file(source, target);
    }
    closedir(folder);
    operation->fAnyOperationsAborted = failed;
    return failed;
}
