/* Stand-in for Windows' kernel32.dll, built as libkernel32.so and loaded with LD_PRELOAD (Mono
   looks for kernel32 functions in the process itself): SetThreadExecutionState, the keep-awake
   request. It keeps the flags it is given, returns the ones before them, and prints the new ones
   on standard error. */
#include <stdio.h>

static unsigned int state;

unsigned int SetThreadExecutionState(unsigned int flags)
{
    unsigned int previous = state;

    state = flags;
    fprintf(stderr, "SetThreadExecutionState: 0x%08X\n", flags);
    return previous;
}
