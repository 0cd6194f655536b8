/* Stand-in for Windows' shell32, which this machine lacks: only ShellExecuteA, as ModVars declares it
   (a window handle, an int and an instance handle). There is no shell here to open a file or a web
   page, so it prints the operation and the file it was asked to open and returns a value above 32,
   which tells success. Mono loads it as libshell32.so. */
#include <stdint.h>
#include <stdio.h>

intptr_t ShellExecuteA(void *hwnd, const char *operation, const char *file, const char *parameters,
                       const char *directory, int show_command)
{
    printf("ShellExecute: %s %s\n", operation ? operation : "", file ? file : "");
    fflush(stdout);
    return 33;
}
