/* Stand-in for winmm.dll's mciSendStringA (the MCI string interface). Nothing is played: each
   alias keeps the opened file, a clock for "status position", and a length in milliseconds read
   from the MIDI file's own header and events for "status length" (0 for other files).
   Commands handled: open "<file>" [type <t>] alias <A>, play <A>, stop <A>, close <A> (or all),
   status <A> position|length. Returns 0 on success, nonzero MCI-style errors otherwise. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <stdint.h>
#include <time.h>

#define MAXDEV 32
#define ERR_UNRECOGNIZED 261   /* MCIERR_UNRECOGNIZED_COMMAND */
#define ERR_INVALID_DEVICE 263 /* MCIERR_INVALID_DEVICE_NAME */
#define ERR_FILE_NOT_FOUND 275 /* MCIERR_FILE_NOT_FOUND */
#define ERR_BAD_ITEM 274       /* MCIERR_UNSUPPORTED_FUNCTION */
#define ERR_DUP_ALIAS 289      /* MCIERR_DUPLICATE_ALIAS */

typedef struct {
    int used, playing;
    char alias[4096];
    long length_ms;
    double pos_ms;      /* position when not playing */
    double started;     /* clock (ms) minus position, while playing */
} Dev;

static Dev devs[MAXDEV];

static double now_ms(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return ts.tv_sec * 1000.0 + ts.tv_nsec / 1e6;
}

/* ---- Standard MIDI File length ---- */

typedef struct { uint64_t tick; uint32_t tempo; } Tempo;

static int read_vlq(const unsigned char *p, size_t end, size_t *i, uint32_t *out)
{
    uint32_t v = 0;
    for (int n = 0; n < 4; n++) {
        if (*i >= end) return 0;
        unsigned char b = p[(*i)++];
        v = (v << 7) | (b & 0x7F);
        if (!(b & 0x80)) { *out = v; return 1; }
    }
    *out = v;
    return 1;
}

static uint32_t be32(const unsigned char *p) { return (uint32_t)p[0] << 24 | p[1] << 16 | p[2] << 8 | p[3]; }

static int cmp_tempo(const void *a, const void *b)
{
    const Tempo *x = a, *y = b;
    return x->tick < y->tick ? -1 : x->tick > y->tick ? 1 : 0;
}

/* Milliseconds up to the last event of any track; 0 if the data is not an SMF. */
static long midi_length_ms(const unsigned char *d, size_t n)
{
    size_t off = 0;
    if (n >= 12 && !memcmp(d, "RIFF", 4) && !memcmp(d + 8, "RMID", 4)) {  /* RIFF-wrapped MIDI */
        for (off = 12; off + 4 <= n && memcmp(d + off, "MThd", 4); off++) ;
    }
    if (off + 14 > n || memcmp(d + off, "MThd", 4)) return 0;
    uint32_t hlen = be32(d + off + 4);
    unsigned ntracks = d[off + 10] << 8 | d[off + 11];
    int division = (short)(d[off + 12] << 8 | d[off + 13]);
    size_t i = off + 8 + hlen;

    Tempo *tempos = NULL; size_t nt = 0, cap = 0;
    uint64_t last_tick = 0;
    for (unsigned t = 0; t < ntracks && i + 8 <= n; ) {
        uint32_t clen = be32(d + i + 4);
        size_t start = i + 8, end = start + clen;
        if (end > n) end = n;
        int is_track = !memcmp(d + i, "MTrk", 4);
        i = start + clen;
        if (!is_track) continue;   /* skip unknown chunks */
        t++;
        size_t j = start; uint64_t tick = 0; unsigned char status = 0;
        while (j < end) {
            uint32_t delta, len;
            if (!read_vlq(d, end, &j, &delta)) break;
            tick += delta;
            if (j >= end) break;
            unsigned char b = d[j];
            if (b >= 0x80) j++; else if (!status) break; else b = status;  /* running status */
            if (b == 0xFF) {                       /* meta event */
                if (j >= end) break;
                unsigned char type = d[j++];
                if (!read_vlq(d, end, &j, &len)) break;
                if (type == 0x51 && len >= 3 && j + 3 <= end) {
                    if (nt == cap) { cap = cap ? cap * 2 : 16; tempos = realloc(tempos, cap * sizeof *tempos); }
                    tempos[nt].tick = tick;
                    tempos[nt].tempo = (uint32_t)d[j] << 16 | d[j + 1] << 8 | d[j + 2];
                    nt++;
                }
                j += len;
                if (tick > last_tick) last_tick = tick;
                if (type == 0x2F) break;            /* end of track */
                continue;
            }
            if (b == 0xF0 || b == 0xF7) {           /* sysex */
                if (!read_vlq(d, end, &j, &len)) break;
                j += len;
            } else if (b >= 0xF0) {
                /* system messages are not valid in files; stop this track */
                break;
            } else {
                status = b;
                j += ((b & 0xF0) == 0xC0 || (b & 0xF0) == 0xD0) ? 1 : 2;
            }
            if (j > end) break;
            if (tick > last_tick) last_tick = tick;
        }
    }

    double ms;
    if (division < 0) {                              /* SMPTE: frames/s * ticks per frame */
        int fps = -(division >> 8); int tpf = division & 0xFF;
        if (fps == 29) fps = 30;  /* 29.97 drop-frame, close enough */
        ms = fps && tpf ? last_tick * 1000.0 / (fps * tpf) : 0;
    } else {
        if (division == 0) { free(tempos); return 0; }
        qsort(tempos, nt, sizeof *tempos, cmp_tempo);
        uint64_t prev = 0; uint32_t tempo = 500000; double us = 0;
        for (size_t k = 0; k < nt && tempos[k].tick < last_tick; k++) {
            us += (double)(tempos[k].tick - prev) * tempo / division;
            prev = tempos[k].tick; tempo = tempos[k].tempo;
        }
        us += (double)(last_tick - prev) * tempo / division;
        ms = us / 1000.0;
    }
    free(tempos);
    return (long)(ms + 0.5);
}

static long file_length_ms(FILE *f)
{
    unsigned char *buf = NULL; size_t n = 0, cap = 0, r;
    do {
        if (n == cap) { cap = cap ? cap * 2 : 65536; buf = realloc(buf, cap); }
        r = fread(buf + n, 1, cap - n, f);
        n += r;
    } while (r > 0);
    long ms = midi_length_ms(buf, n);
    free(buf);
    return ms;
}

#include "ansi_text.h"

/* ---- command parsing ---- */

/* Copies the next word (or "quoted text") of *s into out; returns 0 when none is left. */
static int next_word(const char **s, char *out, size_t outsz)
{
    const char *p = *s; size_t k = 0;
    while (*p == ' ' || *p == '\t') p++;
    if (!*p) return 0;
    if (*p == '"') {
        p++;
        while (*p && *p != '"') { if (k + 1 < outsz) out[k++] = *p; p++; }
        if (*p == '"') p++;
    } else {
        while (*p && *p != ' ' && *p != '\t') { if (k + 1 < outsz) out[k++] = *p; p++; }
    }
    out[k] = 0; *s = p;
    return 1;
}

static Dev *find(const char *alias)
{
    for (int k = 0; k < MAXDEV; k++)
        if (devs[k].used && !strcasecmp(devs[k].alias, alias)) return &devs[k];
    return NULL;
}

static double position(Dev *d)
{
    double p = d->playing ? now_ms() - d->started : d->pos_ms;
    if (d->length_ms > 0 && p > d->length_ms) p = d->length_ms;   /* playback ends at the length */
    return p < 0 ? 0 : p;
}

static int reply(char *ret, int retLen, long v)
{
    if (ret && retLen > 0) snprintf(ret, (size_t)retLen, "%ld", v);
    return 0;
}

static FILE *open_path(const char *path)
{
    FILE *f = fopen(path, "rb");
    if (!f && strchr(path, '\\')) {          /* Windows-style separators from the callers */
        char alt[4096]; size_t k;
        for (k = 0; path[k] && k + 1 < sizeof alt; k++) alt[k] = path[k] == '\\' ? '/' : path[k];
        alt[k] = 0;
        f = fopen(alt, "rb");
    }
    return f;
}

static int run(const char *cmd, char *ret, int retLen)
{
    char verb[64], name[4096], word[4096];
    const char *s = cmd ? cmd : "";
    if (!next_word(&s, verb, sizeof verb)) return ERR_UNRECOGNIZED;
    if (!next_word(&s, name, sizeof name)) return ERR_UNRECOGNIZED;

    if (!strcasecmp(verb, "open")) {
        char alias[4096];
        snprintf(alias, sizeof alias, "%s", name);   /* without "alias" the file name is the id */
        while (next_word(&s, word, sizeof word)) {
            if (!strcasecmp(word, "alias")) { if (next_word(&s, word, sizeof word)) snprintf(alias, sizeof alias, "%s", word); }
            else if (!strcasecmp(word, "type")) next_word(&s, word, sizeof word);
            /* other flags (shareable, wait, ...) are ignored */
        }
        if (find(alias)) return ERR_DUP_ALIAS;
        FILE *f = open_path(name);
        if (!f) return ERR_FILE_NOT_FOUND;
        long len = file_length_ms(f);
        fclose(f);
        for (int k = 0; k < MAXDEV; k++) if (!devs[k].used) {
            memset(&devs[k], 0, sizeof devs[k]);
            devs[k].used = 1;
            snprintf(devs[k].alias, sizeof devs[k].alias, "%s", alias);
            devs[k].length_ms = len;
            return 0;
        }
        return ERR_INVALID_DEVICE;
    }

    if (!strcasecmp(verb, "close") && !strcasecmp(name, "all")) {
        memset(devs, 0, sizeof devs);
        return 0;
    }
    Dev *d = find(name);
    if (!d) return ERR_INVALID_DEVICE;

    if (!strcasecmp(verb, "close")) { d->used = 0; return 0; }
    if (!strcasecmp(verb, "play")) {
        double p = position(d);
        if (d->length_ms > 0 && p >= d->length_ms) p = 0;   /* finished: start over */
        d->started = now_ms() - p;
        d->playing = 1;
        return 0;
    }
    if (!strcasecmp(verb, "stop") || !strcasecmp(verb, "pause")) {
        d->pos_ms = position(d);
        d->playing = 0;
        return 0;
    }
    if (!strcasecmp(verb, "status")) {
        if (!next_word(&s, word, sizeof word)) return ERR_BAD_ITEM;
        if (!strcasecmp(word, "position")) return reply(ret, retLen, (long)position(d));
        if (!strcasecmp(word, "length")) return reply(ret, retLen, d->length_ms);
        return ERR_BAD_ITEM;
    }
    return ERR_UNRECOGNIZED;
}

int mciSendStringA(const char *cmd, char *ret, int retLen, int hwnd)
{
    (void)hwnd;
    int rc = run(cmd, ret, retLen);
    ascii_in_place((char *)cmd);
    return rc;
}
