/* Stand-in for the Windows user32 functions that GARVONO calls through Declare Lib "user32"
 * (SetWindowPos, StdExcelModule.vb; WinHelpA, MainForm.vb), built as libuser32.so for Mono on
 * Linux, where user32.dll does not exist. Neither changes anything: there is no Windows window
 * manager and no WinHelp viewer here, so both return 0, which is what Windows returns when the
 * call did nothing. */

int SetWindowPos(int hWnd, int hWndInsertAfter, int X, int Y, int cx, int cy, int wFlags)
{
    return 0;
}

int WinHelpA(int hWnd, const char *lpHelpFile, int wCommand, int dwData)
{
    return 0;
}
