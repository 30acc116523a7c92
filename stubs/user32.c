/* Stand-in for the Windows DLL user32 (see README): placeholder, filled in below. */
int RegisterWindowMessageA(const char *s) { (void)s; return 0xC000; }
