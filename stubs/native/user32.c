/* Stand-in for user32.dll (Windows window, keyboard and mouse calls), loaded by Mono as libuser32.so.
 * Only the functions the programs declare. Window calls succeed and do nothing; ShowCursor keeps its display
 * counter; keybd_event presses of NumLock toggle the state that GetKeyState reports; RegisterWindowMessage gives
 * the same number for the same string; FindWindow finds no window; scroll positions are 0. */
#include <stdint.h>
#include <wchar.h>

static int cursor_count = 0;
static int numlock_on = 0;

int ShowCursor(int show) { return show ? ++cursor_count : --cursor_count; }

void keybd_event(unsigned char vk, unsigned char scan, intptr_t flags, intptr_t extra)
{
    if (vk == 0x90 && !(flags & 0x2)) numlock_on = !numlock_on; /* NumLock pressed down */
}

/* Low bit: the key is toggled on. */
short GetKeyState(int vk) { return (vk == 0x90 && numlock_on) ? 1 : 0; }
short GetAsyncKeyState(int vk) { return 0; }
int GetKeyboardState(intptr_t buffer) { return 1; }

static int message_number(const unsigned char *s, int wide)
{
    uint32_t h = 2166136261u;
    if (s) for (; wide ? *(const uint16_t *)s : *s; s += wide ? 2 : 1) h = (h ^ (wide ? *(const uint16_t *)s : *s)) * 16777619u;
    return 0xC000 + (int)(h % 0x4000);
}
int RegisterWindowMessage(const char *s) { return message_number((const unsigned char *)s, 0); }
int RegisterWindowMessageA(const char *s) { return message_number((const unsigned char *)s, 0); }
int RegisterWindowMessageW(const uint16_t *s) { return message_number((const unsigned char *)s, 1); }

intptr_t GetForegroundWindow(void) { return 0; }
intptr_t FindWindowA(const char *cls, const char *name) { return 0; }
intptr_t FindWindow(const char *cls, const char *name) { return 0; }
intptr_t SetWindowPos(intptr_t h, intptr_t after, intptr_t x, intptr_t y, intptr_t cx, intptr_t cy, intptr_t flags) { return 1; }
int ShowCaret(intptr_t h) { return 1; }
int HideCaret(intptr_t h) { return 1; }
int LockWindowUpdate(intptr_t h) { return 1; }
int ShowScrollBar(intptr_t h, int bar, int show) { return 1; }
/* Windows that the stand-in does not scroll are at position 0. */
int GetScrollPos(intptr_t h, int bar) { return 0; }
int SetCursorPos(int x, int y) { return 1; }
void mouse_event(intptr_t flags, intptr_t dx, intptr_t dy, intptr_t buttons, intptr_t extra) {}
intptr_t SendMessage(intptr_t h, int msg, intptr_t w, intptr_t l) { return 0; }
intptr_t SendMessageA(intptr_t h, int msg, intptr_t w, intptr_t l) { return 0; }
intptr_t SendMessageW(intptr_t h, int msg, intptr_t w, intptr_t l) { return 0; }
