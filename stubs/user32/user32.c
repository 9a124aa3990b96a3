/* Stand-in for Windows' user32.dll GetLastInputInfo, the only user32 call that MyTask makes.
 * Mono's P/Invoke of "user32.dll" loads this as libuser32.so from beside MyTask.exe.
 * dwTime is the tick of the last keyboard or mouse input: the clock of Mono 6.8's Environment.TickCount
 * (CLOCK_MONOTONIC_COARSE in ms, cut to its low 32 bits, as checked under gdb) minus the X server's idle
 * time (XScreenSaver). COARSE is CLOCK_MONOTONIC read at the last timer tick.
 * Build: gcc -shared -fPIC -O2 -o libuser32.so user32.c -lX11 -lXss */
#include <stdint.h>
#include <time.h>
#include <X11/Xlib.h>
#include <X11/extensions/scrnsaver.h>

typedef struct {
    uint32_t cbSize;
    uint32_t dwTime;
} LASTINPUTINFO;

/* One connection for the life of the process: opening a new one on every call resets X's idle timer. */
static Display *display;
static XScreenSaverInfo *info;
/* The two clocks drift a few ms apart from call to call; a move smaller than this is not new input. */
#define JITTER_MS 50
static uint32_t last_input;

int GetLastInputInfo(LASTINPUTINFO *plii)
{
    struct timespec now;

    if (plii == NULL || plii->cbSize != sizeof(LASTINPUTINFO))
        return 0;
    if (display == NULL) {
        display = XOpenDisplay(NULL);
        if (display == NULL)
            return 0;
    }
    if (info == NULL && (info = XScreenSaverAllocInfo()) == NULL)
        return 0;
    if (!XScreenSaverQueryInfo(display, DefaultRootWindow(display), info))
        return 0;
    clock_gettime(CLOCK_MONOTONIC_COARSE, &now);
    uint32_t input = (uint32_t)((uint64_t)now.tv_sec * 1000 + now.tv_nsec / 1000000 - info->idle);
    if ((int32_t)(input - last_input) > JITTER_MS || (int32_t)(last_input - input) > JITTER_MS)
        last_input = input;
    plii->dwTime = last_input;
    return 1;
}
