/* Stand-in for shell32's ShellExecuteExW, which this machine lacks (built as libshell32.so beside
 * the program). It takes the SHELLEXECUTEINFO that PCL hands over (its strings UTF-16), checks that
 * the file exists and records "verb file" in the log named by $SHELL32_LOG (default
 * /tmp/shell32-standin.log). For a missing file it fails with ERROR_FILE_NOT_FOUND. */
#include <errno.h>
#include <stdio.h>
#include <stdlib.h>
#include <unistd.h>
#include "utf16.h"

typedef struct {
    uint32_t cbSize, fMask;
    void *hwnd;
    const uint16_t *lpVerb, *lpFile;
} SHELLEXECUTEINFO;

int ShellExecuteExW(SHELLEXECUTEINFO *info) {
    char verb[256], file[4096];
    utf8(info->lpVerb, verb, sizeof verb);
    utf8(info->lpFile, file, sizeof file);
    if (access(file, F_OK) != 0) {
        errno = 2;
        return 0;
    }
    const char *path = getenv("SHELL32_LOG");
    FILE *log = fopen(path ? path : "/tmp/shell32-standin.log", "a");
    if (log) {
        fprintf(log, "%s %s\n", verb, file);
        fclose(log);
    }
    return 1;
}
