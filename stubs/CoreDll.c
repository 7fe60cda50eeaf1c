/* Stand-in for CoreDll.dll, the handheld's system library, with the calls that Pocket BJ makes:
   CreateProcess starts the named program (found on PATH) with the command line as its one
   argument; GetLastError gives the error of the last CreateProcess that failed; CloseHandle has
   nothing to free. Built as libCoreDll.so, which Mono loads for "CoreDll.dll". */
#include <spawn.h>
#include <stdint.h>
#include <sys/types.h>

extern char **environ;

typedef struct {
    void *hProcess, *hThread;
    int ProcessId, ThreadId;
} ProcessInfo;

static int last_error;

int CreateProcess(const char *imageName, const char *cmdLine, void *processAttributes,
                  void *threadAttributes, int inheritHandles, int creationFlags, void *environment,
                  void *currentDir, unsigned char *startupInfo, ProcessInfo *pi)
{
    char *argv[] = { (char *)imageName, (char *)cmdLine, NULL };
    pid_t pid;
    int error = posix_spawnp(&pid, imageName, NULL, NULL, argv, environ);
    if (error) {
        last_error = error;
        return 0;
    }
    pi->hProcess = pi->hThread = (void *)(intptr_t)pid;
    pi->ProcessId = pi->ThreadId = pid;
    return 1;
}

int GetLastError(void)
{
    return last_error;
}

int CloseHandle(void *handle)
{
    return 1;
}
