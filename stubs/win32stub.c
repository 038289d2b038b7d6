/* Stand-in for the Windows DLLs kernel32, advapi32 and user32, which Module1 calls through
 * Declare statements and which don't exist under Mono. The program's config maps those DLL names
 * here. Only the calls the program makes: it powers nothing off and shuts nothing down.
 * GetVersion answers as Windows NT does (high bit clear), the token calls and CloseHandle
 * succeed, SetLastError/GetLastError keep the last error, and ExitWindowsEx, once the shutdown
 * privilege has been enabled as Windows wants, writes one line naming the flags it got to
 * standard error, or appends it to the file named by ASD_EXITWINDOWS_LOG. */
#include <stdio.h>
#include <stdlib.h>

typedef struct { int low; int high; } LUID;
typedef struct { int count; LUID luid; int attributes; } TOKEN_PRIVILEGES;

static int last_error;
static int shutdown_enabled;

int GetVersion(void) { return 0x23F00206; } /* 6.2, build 9200 */
void SetLastError(int code) { last_error = code; }
int GetLastError(void) { return last_error; }
int GetCurrentProcess(void) { return -1; } /* the pseudo handle of the calling process */

int OpenProcessToken(int process, int access, int *token)
{
    *token = 1;
    return 1;
}

int CloseHandle(int handle) { return 1; }

int LookupPrivilegeValueA(const char *system, const char *name, LUID *luid)
{
    luid->low = 19; /* the shutdown privilege */
    luid->high = 0;
    return 1;
}

int AdjustTokenPrivileges(int token, int disable, TOKEN_PRIVILEGES *state, int length, void *previous, int *needed)
{
    if (!disable && state->count == 1 && state->luid.low == 19 && (state->attributes & 2))
        shutdown_enabled = 1;
    *needed = 0;
    return 1;
}

int ExitWindowsEx(int flags, int reserved)
{
    const char *path = getenv("ASD_EXITWINDOWS_LOG");
    FILE *out;
    if (!shutdown_enabled) {
        last_error = 1314; /* ERROR_PRIVILEGE_NOT_HELD */
        return 0;
    }
    out = path ? fopen(path, "a") : stderr;
    if (!out)
        return 0;
    fprintf(out, "ExitWindowsEx%s%s%s\n", flags & 4 ? " EWX_FORCE" : "", flags & 8 ? " EWX_POWEROFF" : "",
            flags & 2 ? " EWX_REBOOT" : "");
    if (path)
        fclose(out);
    return 1;
}
