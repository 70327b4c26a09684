/* Stand-in for the few user32.dll menu functions the program declares (GetSystemMenu,
   AppendMenuA, CheckMenuItem, InsertMenuA). X11 has no window system menu, so each call
   succeeds and does nothing
   (apart from the in-place text rewrite Mono needs, see ascii_in_place). */
#include <stdint.h>
#include <string.h>

#include "ansi_text.h"

/* Returns a fake nonzero menu handle. */
int GetSystemMenu(int hwnd, int bRevert) { (void)hwnd; (void)bRevert; return 1; }

int AppendMenuA(int hMenu, int wFlags, int id, const char *text)
{ (void)hMenu; (void)wFlags; (void)id; ascii_in_place((char *)text); return 1; }

/* These two are declared with VB Long (64-bit) arguments and result. */
int64_t CheckMenuItem(int64_t hMenu, int64_t id, int64_t check)
{ (void)hMenu; (void)id; (void)check; return 1; }

int64_t InsertMenuA(int64_t hMenu, int64_t pos, int64_t flags, int64_t id, const char *text)
{ (void)hMenu; (void)pos; (void)flags; (void)id; ascii_in_place((char *)text); return 1; }
