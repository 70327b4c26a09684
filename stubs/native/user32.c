/* Stand-in for the few user32.dll menu functions the program declares (GetSystemMenu,
   AppendMenuA, CheckMenuItem, InsertMenuA). X11 has no window system menu, so each call
   succeeds and does nothing
   (apart from the in-place text rewrite Mono needs, see ascii_in_place). */
#include <stdint.h>
#include <string.h>

/* Mono passes a VB Declare "ByVal ... As String" as VBByRefStr: a UTF-8 copy that it decodes
   back into the caller's string after the call, reading only as many bytes as the string had
   characters. Non-ASCII text (e.g. the Chinese menu captions) then fails with "Partial byte sequence".
   Rewriting such text in place as one ASCII byte per UTF-16 character ('?' for non-ASCII, as an
   ANSI code page lacking those characters would) lets the copy-back succeed. */
static void ascii_in_place(char *s)
{
    unsigned char *r = (unsigned char *)s, *w = r;
    if (!s) return;
    while (*r) {
        unsigned char c = *r;
        if (c < 0x80) { *w++ = *r++; continue; }
        int n = c >= 0xF0 ? 4 : c >= 0xE0 ? 3 : c >= 0xC0 ? 2 : 1;
        for (int k = 0; k < n && *r; k++) r++;
        *w++ = '?';
        if (n == 4) *w++ = '?';               /* a surrogate pair is two characters */
    }
    memset(w, 0, (size_t)(r - w));
}

/* Returns a fake nonzero menu handle. */
int GetSystemMenu(int hwnd, int bRevert) { (void)hwnd; (void)bRevert; return 1; }

int AppendMenuA(int hMenu, int wFlags, int id, const char *text)
{ (void)hMenu; (void)wFlags; (void)id; ascii_in_place((char *)text); return 1; }

/* These two are declared with VB Long (64-bit) arguments and result. */
int64_t CheckMenuItem(int64_t hMenu, int64_t id, int64_t check)
{ (void)hMenu; (void)id; (void)check; return 1; }

int64_t InsertMenuA(int64_t hMenu, int64_t pos, int64_t flags, int64_t id, const char *text)
{ (void)hMenu; (void)pos; (void)flags; (void)id; ascii_in_place((char *)text); return 1; }
