/* Stand-in for the user32 and gdi32 functions that SameSizeTool declares and calls. It is not
 * Windows: it draws and moves nothing, and only returns success values so that the program's
 * code runs under Mono. App.config points Mono's dllmap for user32 and gdi32 at this library. */

typedef void *HANDLE;

HANDLE GetDC(HANDLE hWnd) { return (HANDLE)1; }
int ReleaseDC(HANDLE hWnd, HANDLE hDC) { return 1; }
HANDLE CreateCompatibleDC(HANDLE hDC) { return (HANDLE)1; }
int DeleteDC(HANDLE hDC) { return 1; }
HANDLE SelectObject(HANDLE hDC, HANDLE hObject) { return (HANDLE)1; }
int DeleteObject(HANDLE hObject) { return 1; }
int UpdateLayeredWindow(HANDLE hwnd, HANDLE hdcDst, void *pptDst, void *psize, HANDLE hdcSrc,
                        void *pptSrc, int *crKey, void *pblend, int dwFlags) { return 1; }
int ReleaseCapture(void) { return 1; }
int SendMessageA(HANDLE hwnd, int wMsg, int wParam, int lParam) { return 0; }
