/* Stand-in for ShellExecuteA of Windows shell32.dll, which MPublicVars declares (HWND and
 * HINSTANCE as IntPtr, INT as Integer, ANSI strings) and MNetFunction.SendMailByDefClient calls
 * with a mailto: URL. Built by setup.sh as libshell32.so, which Mono finds for DllImport
 * "shell32.dll". It opens nothing: it appends one line "shellexecute<TAB><lpFile>" (CR and LF
 * written as %0D and %0A) to $TENDERMAN_SHELL_LOG (default /tmp/tenderman-shell.log) and returns
 * 42 (> 32 means success). */
#include <stdio.h>
#include <stdlib.h>

void *ShellExecuteA(void *hwnd, const char *operation, const char *file,
                    const char *parameters, const char *directory, int show)
{
    const char *log = getenv("TENDERMAN_SHELL_LOG");
    FILE *f = fopen(log && *log ? log : "/tmp/tenderman-shell.log", "a");
    if (!f) return (void *)2; /* SE_ERR_FNF */
    fputs("shellexecute\t", f);
    for (const char *p = file ? file : ""; *p; p++) {
        if (*p == '\r') fputs("%0D", f);
        else if (*p == '\n') fputs("%0A", f);
        else fputc(*p, f);
    }
    fputc('\n', f);
    fclose(f);
    return (void *)42;
}
