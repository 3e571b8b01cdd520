/* Stand-in for the Windows user32.dll exports the template editor calls (FindWindow,
   SetWindowPos, SendMessage). There are no native top-level windows to find here: FindWindow
   finds none and the calls on a window that is not there fail as on Windows. */
void *FindWindow(const char *className, const char *windowName) { return 0; }
int SetWindowPos(void *hwnd, void *after, int x, int y, int cx, int cy, unsigned flags) { return 0; }
void *SendMessage(void *hwnd, unsigned msg, void *wParam, void *lParam) { return 0; }
