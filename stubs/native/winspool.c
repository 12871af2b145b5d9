/* Stand-in for winspool.drv (Windows printer settings), loaded by Mono as libwinspool.so: SetDefaultPrinter makes the
 * named printer the CUPS default (lpoptions -d), which the print dialogs and the spooler stand-in then read. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/wait.h>
#include <unistd.h>

int SetDefaultPrinter(const char *name)
{
    if (!name || !*name || strchr(name, '\'')) return 0;
    pid_t pid = fork();
    if (pid == 0) {
        if (!freopen("/dev/null", "w", stdout)) _exit(127);
        execlp("lpoptions", "lpoptions", "-d", name, (char *)NULL);
        _exit(127);
    }
    int status = 0;
    if (pid < 0 || waitpid(pid, &status, 0) < 0) return 0;
    return WIFEXITED(status) && WEXITSTATUS(status) == 0;
}
int SetDefaultPrinterA(const char *name) { return SetDefaultPrinter(name); }
