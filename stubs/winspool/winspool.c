/* Plain stand-in for SetDefaultPrinterA of the Windows printing library winspool.drv, mapped to
   this library by Mono's dllmap in LanteVia.exe.config: it makes the named CUPS printer the
   default with `lpoptions -d NAME` and returns nonzero when that worked. */
#include <fcntl.h>
#include <sys/wait.h>
#include <unistd.h>

int SetDefaultPrinterA(const char *name)
{
    int status;
    pid_t pid;
    if (name == 0 || *name == 0)
        return 0;
    pid = fork();
    if (pid == 0) {
        dup2(open("/dev/null", O_WRONLY), 1);
        execlp("lpoptions", "lpoptions", "-d", name, (char *)0);
        _exit(127);
    }
    if (pid < 0 || waitpid(pid, &status, 0) < 0)
        return 0;
    return WIFEXITED(status) && WEXITSTATUS(status) == 0;
}
