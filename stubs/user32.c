/* Stand-in for SetWindowText of Windows' user32.dll, which these machines lack. Built as
   libuser32.so beside DYASTIMA_GUI.exe, where Mono finds it for "user32.dll". Like the real call
   it fails on a null window handle, the handle Mono gives for another process's window; there is
   no other window here whose title it could set. */
int SetWindowText(void *hwnd, const char *text)
{
    (void)text;
    return hwnd != 0;
}
