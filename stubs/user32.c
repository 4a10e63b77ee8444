/* Stand-in for the four functions of Windows' user32.dll that Form1.vb imports, for running under
 * Mono where Windows' desktop can't be had. It is the only part of the project that is not Visual
 * Basic: a DllImport reaches only native code. The build makes it into libuser32.so and
 * libUser32.so beside TimerDuo.exe, the names Mono looks for. Nothing is frozen, locked or started:
 * each call that would change the desktop writes one line to standard output saying what it asked. */
#include <stdio.h>
#include <stdint.h>

int LockWindowUpdate(intptr_t hWndLock)
{
    return 1;
}

intptr_t GetDesktopWindow(void)
{
    return 1;
}

intptr_t SendMessage(intptr_t hWnd, uint32_t msg, intptr_t wParam, intptr_t lParam)
{
    printf("user32: SendMessage message 0x%X wParam 0x%lX\n", msg, (long)wParam);
    fflush(stdout);
    return 0;
}

void LockWorkStation(void)
{
    printf("user32: LockWorkStation: the session would now be locked\n");
    fflush(stdout);
}
