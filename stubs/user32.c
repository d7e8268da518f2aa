/* Stand-in for the user32 functions that HotSpotForm calls, built as libuser32.so. The keyboard
 * lock lights are a device, so this only keeps the state of Caps, Num and Scroll Lock: a key-up
 * event toggles it, GetKeyState reads it, and each toggle prints one line to stderr. */
#include <stdio.h>

#define KEYEVENTF_KEYUP 2

static int caps, num, scroll;

static int *lock_state(int key)
{
    switch (key) {
    case 20: return &caps;
    case 144: return &num;
    case 145: return &scroll;
    default: return NULL;
    }
}

void keybd_event(unsigned char key, unsigned char scan, int flags, int extra)
{
    int *state = lock_state(key);
    (void)scan; (void)extra;
    if (state && (flags & KEYEVENTF_KEYUP)) {
        *state = !*state;
        fprintf(stderr, "%s Lock %s\n", key == 20 ? "Caps" : key == 144 ? "Num" : "Scroll", *state ? "on" : "off");
    }
}

/* 1 while the lock is on; the keys are never held down here. */
int GetKeyState(int key)
{
    int *state = lock_state(key);
    return state ? *state : 0;
}

/* The log box's scroll message: Mono's text box scrolls by itself, so nothing is done. */
int SendMessage(void *hwnd, int msg, int wparam, int lparam)
{
    (void)hwnd; (void)msg; (void)wparam; (void)lparam;
    return 0;
}
