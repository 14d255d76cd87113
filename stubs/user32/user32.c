/* Stand-in for the two user32 calls that Mono does not answer, ReleaseCapture and SetFocus. Mono's
   windows are not Win32 windows, so both do nothing. Built into libuser32.so beside the plug-in. */
long ReleaseCapture(void) { return 1; }
long SetFocus(void *hwnd) { return 0; }
