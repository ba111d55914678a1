/*
 * Stand-in, outside Windows, for the Windows DLL functions that TTRecorder declares.
 * src/App.config maps user32, kernel32 and winmm.dll to this library with dllmap lines.
 *   kernel32  GlobalAddAtomA, GlobalDeleteAtom  an atom table of this process
 *   user32    RegisterHotKey, UnregisterHotKey  global hotkeys grabbed on the X display,
 *             posted to the window as WM_HOTKEY through Mono's Windows Forms
 *   winmm     mciSendStringA                    a waveaudio device without a microphone:
 *             it records silence and saves it as a PCM WAV file
 */
#include <X11/Xlib.h>
#include <poll.h>
#include <pthread.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <time.h>

static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;

/* ---- kernel32: string atoms 0xC000 to 0xFFFF, each with a reference count ---- */

#define MAXATOMS 0x4000
static struct { char *name; int refs; } atoms[MAXATOMS];

unsigned short GlobalAddAtomA(const char *name)
{
    int i, free_slot = -1;
    unsigned short atom = 0;

    pthread_mutex_lock(&lock);
    for (i = 0; i < MAXATOMS && !atom; i++) {
        if (atoms[i].refs && strcasecmp(atoms[i].name, name) == 0) {
            atoms[i].refs++;
            atom = 0xC000 + i;
        } else if (!atoms[i].refs && free_slot < 0) {
            free_slot = i;
        }
    }
    if (!atom && free_slot >= 0) {
        atoms[free_slot].name = strdup(name);
        atoms[free_slot].refs = 1;
        atom = 0xC000 + free_slot;
    }
    pthread_mutex_unlock(&lock);
    return atom;
}

/* Returns 0 on success and the atom itself when it does not exist, as Windows does. */
unsigned short GlobalDeleteAtom(unsigned short atom)
{
    int i = atom - 0xC000;
    unsigned short result = atom;

    pthread_mutex_lock(&lock);
    if (i >= 0 && i < MAXATOMS && atoms[i].refs) {
        if (--atoms[i].refs == 0) {
            free(atoms[i].name);
            atoms[i].name = NULL;
        }
        result = 0;
    }
    pthread_mutex_unlock(&lock);
    return result;
}

/* ---- user32: hotkeys ---- */

#define WM_HOTKEY 0x312

struct hotkey {
    intptr_t hwnd;
    int id;
    unsigned mods, vk, xmods;
    KeyCode code;
    struct hotkey *next;
};
static struct hotkey *hotkeys;
static Display *dpy;
static Atom post_atom;
/* Caps Lock and Num Lock do not change which hotkey is pressed. */
static const unsigned lock_masks[] = { 0, LockMask, Mod2Mask, LockMask | Mod2Mask };

static void grab(struct hotkey *h, int on)
{
    int i;

    for (i = 0; i < 4; i++) {
        if (on)
            XGrabKey(dpy, h->code, h->xmods | lock_masks[i], DefaultRootWindow(dpy), False,
                     GrabModeAsync, GrabModeAsync);
        else
            XUngrabKey(dpy, h->code, h->xmods | lock_masks[i], DefaultRootWindow(dpy));
    }
    XFlush(dpy);
}

/* Mono's Windows Forms hands a ClientMessage of type _SWF_PostMessageAtom to the window's
   WndProc as the message {hwnd, msg, wParam, lParam} in its data. */
static void post_hotkeys(XKeyEvent *key)
{
    struct hotkey *h;
    unsigned state = key->state & (ShiftMask | ControlMask | Mod1Mask | Mod4Mask);
    XEvent m;

    for (h = hotkeys; h; h = h->next) {
        if (h->code != key->keycode || h->xmods != state)
            continue;
        memset(&m, 0, sizeof m);
        m.xclient.type = ClientMessage;
        m.xclient.window = h->hwnd;
        m.xclient.message_type = post_atom;
        m.xclient.format = 32;
        m.xclient.data.l[0] = h->hwnd;
        m.xclient.data.l[1] = WM_HOTKEY;
        m.xclient.data.l[2] = h->id;
        m.xclient.data.l[3] = (h->vk << 16) | h->mods;
        XSendEvent(dpy, h->hwnd, False, NoEventMask, &m);
    }
    XFlush(dpy);
}

static void *listen_keys(void *unused)
{
    struct pollfd p = { ConnectionNumber(dpy), POLLIN, 0 };
    XEvent ev;

    for (;;) {
        poll(&p, 1, 100);
        pthread_mutex_lock(&lock);
        while (XPending(dpy)) {
            XNextEvent(dpy, &ev);
            if (ev.type == KeyPress)
                post_hotkeys(&ev.xkey);
        }
        pthread_mutex_unlock(&lock);
    }
    return unused;
}

int RegisterHotKey(intptr_t hwnd, int id, unsigned mods, unsigned vk)
{
    struct hotkey *h;
    pthread_t listener;

    pthread_mutex_lock(&lock);
    if (!dpy && (dpy = XOpenDisplay(NULL)) != NULL) {
        post_atom = XInternAtom(dpy, "_SWF_PostMessageAtom", False);
        pthread_create(&listener, NULL, listen_keys, NULL);
        pthread_detach(listener);
    }
    if (!dpy) {
        pthread_mutex_unlock(&lock);
        return 0;
    }
    h = calloc(1, sizeof *h);
    h->hwnd = hwnd;
    h->id = id;
    h->mods = mods;
    h->vk = vk;
    /* The virtual key codes of A-Z and 0-9 are the X keysyms of those characters. */
    h->code = XKeysymToKeycode(dpy, vk);
    h->xmods = (mods & 1 ? Mod1Mask : 0) | (mods & 2 ? ControlMask : 0) |
               (mods & 4 ? ShiftMask : 0) | (mods & 8 ? Mod4Mask : 0);
    h->next = hotkeys;
    hotkeys = h;
    grab(h, 1);
    pthread_mutex_unlock(&lock);
    return 1;
}

/* Removes one registration of the id; the key stays grabbed while another one uses it. */
int UnregisterHotKey(intptr_t hwnd, int id)
{
    struct hotkey **p, *h, *other;

    pthread_mutex_lock(&lock);
    for (p = &hotkeys; *p && ((*p)->hwnd != hwnd || (*p)->id != id); p = &(*p)->next)
        ;
    h = *p;
    if (h) {
        *p = h->next;
        for (other = hotkeys; other; other = other->next)
            if (other->code == h->code && other->xmods == h->xmods)
                break;
        if (!other)
            grab(h, 0);
        free(h);
    }
    pthread_mutex_unlock(&lock);
    return h != NULL;
}

/* ---- winmm: MCI waveaudio devices, keyed by alias ---- */

#define MCIERR_UNRECOGNIZED_KEYWORD 259
#define MCIERR_UNRECOGNIZED_COMMAND 261
#define MCIERR_INVALID_DEVICE_NAME 263
#define MCIERR_FILE_NOT_SAVED 286
#define MCIERR_DUPLICATE_ALIAS 289

struct wave {
    char alias[64];
    unsigned channels, rate, bytespersec, alignment, bits;
    int recording;
    double started, recorded_ms;
    struct wave *next;
};
static struct wave *waves;

static double now_ms(void)
{
    struct timespec t;

    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec * 1000.0 + t.tv_nsec / 1e6;
}

/* Splits at spaces; a token in double quotes keeps its spaces and loses the quotes. */
static int split(char *p, char **tok, int max)
{
    int n = 0;

    while (n < max) {
        while (*p == ' ')
            p++;
        if (!*p)
            break;
        if (*p == '"') {
            tok[n++] = ++p;
            p += strcspn(p, "\"");
        } else {
            tok[n++] = p;
            p += strcspn(p, " ");
        }
        if (*p)
            *p++ = 0;
    }
    return n;
}

static void put(unsigned char *at, unsigned value, int size)
{
    while (size--) {
        *at++ = value & 0xFF;
        value >>= 8;
    }
}

static int save(struct wave *w, char *path)
{
    unsigned char header[44], zeros[65536] = { 0 };
    unsigned size = (unsigned)(w->recorded_ms * w->bytespersec / 1000) / w->alignment * w->alignment;
    unsigned left;
    char *c;
    FILE *f;

    for (c = path; *c; c++)
        if (*c == '\\')
            *c = '/';
    if ((f = fopen(path, "wb")) == NULL)
        return MCIERR_FILE_NOT_SAVED;
    memcpy(header, "RIFF", 4);
    put(header + 4, 36 + size, 4);
    memcpy(header + 8, "WAVEfmt ", 8);
    put(header + 16, 16, 4);
    put(header + 20, 1, 2); /* PCM */
    put(header + 22, w->channels, 2);
    put(header + 24, w->rate, 4);
    put(header + 28, w->bytespersec, 4);
    put(header + 32, w->alignment, 2);
    put(header + 34, w->bits, 2);
    memcpy(header + 36, "data", 4);
    put(header + 40, size, 4);
    fwrite(header, 1, sizeof header, f);
    for (left = size; left > 0; left -= left < sizeof zeros ? left : sizeof zeros)
        fwrite(zeros, 1, left < sizeof zeros ? left : sizeof zeros, f);
    return fclose(f) == 0 ? 0 : MCIERR_FILE_NOT_SAVED;
}

static int set(struct wave *w, char **tok, int n)
{
    int i;

    for (i = 2; i < n; i += 2) {
        if (strcasecmp(tok[i], "time") == 0 && i + 2 < n && strcasecmp(tok[i + 1], "format") == 0)
            i++;
        else if (i + 1 >= n)
            return MCIERR_UNRECOGNIZED_KEYWORD;
        else if (strcasecmp(tok[i], "channels") == 0)
            w->channels = atoi(tok[i + 1]);
        else if (strcasecmp(tok[i], "samplespersec") == 0)
            w->rate = atoi(tok[i + 1]);
        else if (strcasecmp(tok[i], "bytespersec") == 0)
            w->bytespersec = atoi(tok[i + 1]);
        else if (strcasecmp(tok[i], "alignment") == 0)
            w->alignment = atoi(tok[i + 1]);
        else if (strcasecmp(tok[i], "bitspersample") == 0)
            w->bits = atoi(tok[i + 1]);
        else
            return MCIERR_UNRECOGNIZED_KEYWORD;
    }
    return 0;
}

/* The program sends: open new type waveaudio alias A; set A ...; record A; stop A;
   save A "path"; close A. The return string and callback are not used. */
int mciSendStringA(const char *command, char *ret, unsigned retlen, int callback)
{
    char buf[2048], *tok[32];
    struct wave *w, **p;
    int n;

    snprintf(buf, sizeof buf, "%s", command);
    n = split(buf, tok, 32);
    if (n < 2)
        return MCIERR_UNRECOGNIZED_COMMAND;
    if (strcasecmp(tok[0], "open") == 0) {
        if (n != 6 || strcasecmp(tok[1], "new") || strcasecmp(tok[2], "type") ||
            strcasecmp(tok[3], "waveaudio") || strcasecmp(tok[4], "alias"))
            return MCIERR_UNRECOGNIZED_KEYWORD;
        for (w = waves; w; w = w->next)
            if (strcasecmp(w->alias, tok[5]) == 0)
                return MCIERR_DUPLICATE_ALIAS;
        w = calloc(1, sizeof *w);
        snprintf(w->alias, sizeof w->alias, "%s", tok[5]);
        /* The waveaudio defaults: 11025 Hz, 8 bits, mono. */
        w->channels = 1;
        w->rate = w->bytespersec = 11025;
        w->alignment = 1;
        w->bits = 8;
        w->next = waves;
        waves = w;
        return 0;
    }
    for (p = &waves; *p && strcasecmp((*p)->alias, tok[1]); p = &(*p)->next)
        ;
    if ((w = *p) == NULL)
        return MCIERR_INVALID_DEVICE_NAME;
    if (strcasecmp(tok[0], "set") == 0)
        return set(w, tok, n);
    if (strcasecmp(tok[0], "record") == 0) {
        if (!w->recording)
            w->started = now_ms();
        w->recording = 1;
    } else if (strcasecmp(tok[0], "stop") == 0) {
        if (w->recording)
            w->recorded_ms += now_ms() - w->started;
        w->recording = 0;
    } else if (strcasecmp(tok[0], "save") == 0) {
        return n == 3 ? save(w, tok[2]) : MCIERR_UNRECOGNIZED_KEYWORD;
    } else if (strcasecmp(tok[0], "close") == 0) {
        *p = w->next;
        free(w);
    } else {
        return MCIERR_UNRECOGNIZED_COMMAND;
    }
    return 0;
}
