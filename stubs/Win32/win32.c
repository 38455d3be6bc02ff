/* Stand-in for the Windows user32 and shell32 functions that the desktop (002_TeamQDesktop) calls,
   for Mono on Linux, where those DLLs do not exist. The desktop's TeamQDesktop.vbproj builds this
   file with gcc into libuser32.so and libshell32.so beside TeamQDesktop.exe, where Mono looks for
   "user32" and "shell32.dll". With no Windows desktop behind them, the calls change nothing on
   screen and answer as Windows does when nothing is in the way: a window is not flashed or
   locked, no other top-level window is known, and the user accepts notifications. */

int FlashWindowEx(void *flashInfo) { return 0; }                    /* not flashing before */
int LockWindowUpdate(void *hWndLock) { return 1; }                  /* succeeded */
void *GetTopWindow(void *hWnd) { return 0; }                        /* no child windows */
void *GetWindow(void *hWnd, unsigned int command) { return 0; }     /* no further window */
int IsWindowVisible(void *hWnd) { return 0; }
int GetWindowTextA(void *hWnd, char *text, int maxCount)            /* empty title */
{
    if (text && maxCount > 0) text[0] = 0;
    return 0;
}
int SHQueryUserNotificationState(int *state)                       /* QUNS_ACCEPTS_NOTIFICATIONS, S_OK */
{
    *state = 5;
    return 0;
}
