/* Stand-in for shell32.dll's ShellExecuteA (Windows only), as Label Tasks declares it in
   PrintDocument.vb. Mono maps "shell32.dll" to this library through LabelTasks.exe.config.
   The verb "Print" sends the file to the CUPS default printer with lp; the result is more than
   32 on success and 32 or less when it fails, as ShellExecute's. The file goes to lp on its
   standard input so that CUPS types it by its content, not by its name (the program's .doc
   documents are plain text). */
#include <stdint.h>
#include <string.h>
#include <strings.h>
#include <fcntl.h>
#include <unistd.h>
#include <sys/wait.h>

intptr_t ShellExecuteA(void *hwnd, const char *lpOperation, const char *lpFile,
                       const char *lpParameters, const char *lpDirectory, int nShowCmd)
{
    pid_t pid;
    int status;
    int fd;
    const char *sTitle;

    if (lpOperation == NULL || strcasecmp(lpOperation, "Print") != 0 || lpFile == NULL)
        return 2;
    fd = open(lpFile, O_RDONLY);
    if (fd < 0)
        return 2;
    sTitle = strrchr(lpFile, '/') ? strrchr(lpFile, '/') + 1 : lpFile;
    pid = fork();
    if (pid == 0) {
        dup2(fd, 0);
        execlp("lp", "lp", "-s", "-t", sTitle, (char *)NULL);
        _exit(127);
    }
    close(fd);
    if (pid < 0 || waitpid(pid, &status, 0) < 0)
        return 2;
    if (WIFEXITED(status) && WEXITSTATUS(status) == 0)
        return 42;
    return 2;
}
