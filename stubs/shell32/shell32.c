/* Stand-in for shell32's ShellExecuteA (the printer): it records "operation file" as a line of
   $HOME/print.log and answers success (a value above 32), as the shell does once a job is sent. */
#include <stdio.h>
#include <stdlib.h>

int ShellExecuteA(void *hwnd, const char *operation, const char *file, const char *parameters,
                  const char *directory, int show)
{
    char path[4096];
    const char *home = getenv("HOME");
    FILE *log;

    snprintf(path, sizeof path, "%s/print.log", home ? home : ".");
    log = fopen(path, "a");
    if (!log)
        return 2; /* SE_ERR_FNF */
    fprintf(log, "%s %s\n", operation ? operation : "open", file ? file : "");
    fclose(log);
    return 42;
}
