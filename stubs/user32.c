/* Stand-in for Windows' user32.dll, which Mono does not have: FormHelper.OpenOrActivateForm calls
   SetForegroundWindow after it has already brought the form to the front with WinForms' own calls.
   It does nothing and reports success. Built by src/ZENMEVAN.vbproj as libuser32.dll.so. */
int SetForegroundWindow(void *hWnd) { (void)hWnd; return 1; }
