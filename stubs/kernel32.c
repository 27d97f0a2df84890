/* Stand-in for Windows' kernel32.dll, which Mono can't load: only Sleep, with the parameter that
   Form1 declares (VB's Integer, 32 bits, as Windows' DWORD), sleeping that many milliseconds.
   Built as libkernel32.so. */
#include <errno.h>
#include <time.h>

void Sleep(unsigned int milliseconds)
{
    struct timespec t = { milliseconds / 1000, (milliseconds % 1000) * 1000000L };
    /* Mono's signals cut a sleep short; it goes on for the time that is left. */
    while (nanosleep(&t, &t) == -1 && errno == EINTR)
        ;
}
