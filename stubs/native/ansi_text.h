/* Shared by the native stand-ins: the in-place text rewrite Mono needs for VB Declare strings. */
#include <string.h>

/* Mono passes a VB Declare "ByVal ... As String" as VBByRefStr: a UTF-8 copy that it decodes
   back into the caller's string after the call, reading only as many bytes as the string had
   characters. Non-ASCII text (e.g. Chinese menu captions or file names) then fails with "Partial byte sequence".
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
