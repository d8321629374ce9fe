/*
 * Stand-in for the one Windows kernel32.dll function that Form1 calls, for Mono on Linux.
 * Mono resolves "kernel32.dll" to this library (libkernel32.so) through LD_LIBRARY_PATH.
 * The hook stand-in in user32.c ignores the module handle, so any non-zero value serves.
 */
#include <stdint.h>

intptr_t GetModuleHandle(const char *lpModuleName)
{
    return 1;
}
