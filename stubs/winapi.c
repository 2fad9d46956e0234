/* Stand-in for the Windows API functions that ELTAZA calls (user32, uxtheme, urlmon), which are
   not to be had off Windows. Built as libuser32.so, libuxtheme.so and liburlmon.so beside
   ELTAZA.exe, where Mono looks for "user32.dll" and the others. Each function does nothing and
   returns 0. */
int SendMessage(void) { return 0; }
int SendMessageW(void) { return 0; }
int GetWindowLongW(void) { return 0; }
int SetWindowTheme(void) { return 0; }
int CoInternetSetFeatureEnabled(void) { return 0; }
