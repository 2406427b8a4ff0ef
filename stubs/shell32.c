/* Stand-in for the Windows shell32 call ShellExecuteW that RoomDim declares (ModulAPIPublic),
   built into libshell32.so for Mono, which hands the strings over as UTF-8: it hands the file or
   address to the desktop's opener, xdg-open. Returns more than 32 when the opener was started
   and 2 when it could not be. */
#include <spawn.h>
#include <stddef.h>

extern char **environ;

int ShellExecuteW(int hwnd, const char *operation, const char *file, const char *parameters, const char *directory, int show)
{
    pid_t pid;
    char *argv[] = { "xdg-open", (char *)file, NULL };
    if (!file || posix_spawnp(&pid, "xdg-open", NULL, NULL, argv, environ) != 0) return 2;
    return 42;
}
