/* Stand-in for the two Windows DLL calls the program declares: kernel32's Sleep and shell32's
 * ShellExecuteA. src/App.config maps both DLLs to libwinapi.so, built from this file with gcc. */
#include <errno.h>
#include <stdint.h>
#include <sys/wait.h>
#include <time.h>
#include <unistd.h>

void Sleep(uint32_t milliseconds)
{
    struct timespec wait = { milliseconds / 1000, (milliseconds % 1000) * 1000000 };
    while (nanosleep(&wait, &wait) == -1 && errno == EINTR)
        ; /* a signal, such as an ended child's, cut the sleep short: sleep the rest */
}

/* Hands the opening of file (a URL here) to xdg-open, run in directory unless that is NULL or empty,
 * without waiting for the browser. A directory that does not exist leaves the page unopened. */
intptr_t ShellExecuteA(void *window, const char *operation, const char *file,
                       const char *parameters, const char *directory, int show)
{
    pid_t child = fork();
    if (child == 0) {
        if (fork() == 0 && (directory == NULL || *directory == 0 || chdir(directory) == 0))
            execlp("xdg-open", "xdg-open", file, (char *)NULL);
        _exit(0);
    }
    waitpid(child, NULL, 0);
    return 33;
}
