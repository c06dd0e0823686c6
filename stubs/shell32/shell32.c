/* Stand-in for shell32.dll's ShellExecuteA (Windows only). Mono loads it as libshell32.so beside
 * the exe. It opens a file with the desktop's linked application by starting xdg-open on it,
 * without waiting. Backslashes in the path are taken as folder separators. */
#include <stdlib.h>
#include <string.h>
#include <sys/wait.h>
#include <unistd.h>

int ShellExecuteA(int hwnd, const char *operation, const char *file, const char *parameters,
                  const char *directory, int show_cmd)
{
    char *path = strdup(file);
    for (char *c = path; *c; c++)
        if (*c == '\\')
            *c = '/';
    if (access(path, F_OK) != 0) {
        free(path);
        return 2; /* ERROR_FILE_NOT_FOUND */
    }
    /* The child starts xdg-open from a grandchild and ends at once, so no zombie is left. */
    pid_t child = fork();
    if (child == 0) {
        if (fork() == 0) {
            execlp("xdg-open", "xdg-open", path, (char *)NULL);
            _exit(127);
        }
        _exit(0);
    }
    waitpid(child, NULL, 0);
    free(path);
    return 42;
}
