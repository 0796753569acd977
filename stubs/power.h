/* Part of the stand-ins for the Windows DLLs: the machine's power is never touched.
   Each action prints one line saying which, and appends it to $WINAPI_STUB_LOG when that is set. */
#include <stdio.h>
#include <stdlib.h>

static void report(const char *action)
{
    const char *path = getenv("WINAPI_STUB_LOG");
    FILE *log;
    printf("%s\n", action);
    fflush(stdout);
    if (path && (log = fopen(path, "a"))) {
        fprintf(log, "%s\n", action);
        fclose(log);
    }
}
