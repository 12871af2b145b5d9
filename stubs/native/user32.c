/* Stand-in for user32.dll (Windows window, keyboard and mouse calls), loaded by Mono as libuser32.so.
 * Only the functions the programs declare. Window calls succeed and do nothing; ShowCursor keeps its display
 * counter; keybd_event presses of NumLock toggle the state that GetKeyState reports; RegisterWindowMessage gives
 * the same number for the same string; FindWindow finds no window. A text box's vertical scroll position (GetScrollPos)
 * and EM_LINESCROLL (SendMessage 182) act on the Mono control that the handle names, through Mono's embedding API in
 * this same process: its vertical scroll bar, in pixels, and the tops of its lines. */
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
int SetCursorPos(int x, int y) { return 1; }
void mouse_event(intptr_t flags, intptr_t dx, intptr_t dy, intptr_t buttons, intptr_t extra) {}

/* Mono's embedding API, exported by the mono executable that loads this library. */
typedef void MonoObject, MonoClass, MonoMethod, MonoImage, MonoDomain;
extern MonoDomain *mono_get_root_domain(void) __attribute__((weak));
extern void *mono_thread_attach(MonoDomain *domain) __attribute__((weak));
extern MonoImage *mono_image_loaded(const char *name) __attribute__((weak));
extern MonoClass *mono_class_from_name(MonoImage *image, const char *space, const char *name) __attribute__((weak));
extern MonoMethod *mono_class_get_method_from_name(MonoClass *klass, const char *name, int args) __attribute__((weak));
extern MonoMethod *mono_object_get_virtual_method(MonoObject *obj, MonoMethod *method) __attribute__((weak));
extern MonoObject *mono_runtime_invoke(MonoMethod *method, void *obj, void **args, MonoObject **exc) __attribute__((weak));
extern MonoObject *mono_object_isinst(MonoObject *obj, MonoClass *klass) __attribute__((weak));
extern void *mono_object_unbox(MonoObject *obj) __attribute__((weak));

static const char *forms = "System.Windows.Forms";
static MonoClass *mono_type(const char *space, const char *name) { return mono_class_from_name(mono_image_loaded(space), space, name); }
/* Calls a method of the class space.name (the namespace is also the assembly's name) on obj, or a static one. */
static MonoObject *call(const char *space, const char *name, const char *method, MonoObject *obj, void **args, int count, int *failed)
{
    MonoMethod *m = mono_class_get_method_from_name(mono_type(space, name), method, count);
    MonoObject *exc = 0, *result;
    if (obj) m = mono_object_get_virtual_method(obj, m);
    result = mono_runtime_invoke(m, obj, args, &exc);
    if (exc) *failed = 1;
    return result;
}
static int call_int(const char *space, const char *name, const char *method, MonoObject *obj, int *failed)
{
    MonoObject *box = call(space, name, method, obj, 0, 0, failed);
    return *failed ? 0 : *(int *)mono_object_unbox(box);
}

/* The top of display line `line` of the text box, in pixels: Mono's GetPositionFromCharIndex gives it plus the scroll
 * position. */
static int line_top(MonoObject *box, int line, int *failed)
{
    void *args[1] = { &line };
    MonoObject *index = call(forms, "TextBoxBase", "GetFirstCharIndexFromLine", box, args, 1, failed);
    if (*failed) return 0;
    args[0] = mono_object_unbox(index);
    index = call(forms, "TextBoxBase", "GetPositionFromCharIndex", box, args, 1, failed);
    return *failed ? 0 : ((int *)mono_object_unbox(index))[1];
}

/* The vertical position of the text box h, as Windows' edit control gives it: the first whole line in view. With scroll,
 * first scrolls it that many lines from there as that control does: whole lines at the top, no further than the last
 * line in view, and not a text that fits (Mono disables the bar of such a text and leaves it a range of its own). */
static int text_box_scroll(intptr_t h, int scroll, int lines)
{
    void *args[1] = { &h };
    int failed = 0, value, last, top, step, line;
    MonoObject *box, *bar;
    if (!mono_get_root_domain || !mono_image_loaded(forms)) return 0;
    mono_thread_attach(mono_get_root_domain());
    box = call(forms, "Control", "FromHandle", 0, args, 1, &failed);
    if (failed || !box || !mono_object_isinst(box, mono_type(forms, "TextBoxBase"))) return 0;
    bar = call(forms, "TextBoxBase", "get_UIAVScrollBar", box, 0, 0, &failed);
    if (failed || !bar) return 0;
    value = call_int(forms, "ScrollBar", "get_Value", bar, &failed);
    if (failed || !*(char *)mono_object_unbox(call(forms, "Control", "get_Enabled", bar, 0, 0, &failed)) || failed) return 0;
    /* In pixels: the bar's range is the text's height, its page the box's, so the last line is in view from Maximum -
     * LargeChange on; the first line stands a margin below the text's top. */
    last = call_int(forms, "ScrollBar", "get_Maximum", bar, &failed) - call_int(forms, "ScrollBar", "get_LargeChange", bar, &failed);
    top = line_top(box, 0, &failed);
    step = line_top(box, 1, &failed) - top;
    top -= value;
    if (failed || step <= 0) return 0;
    /* A line is put one pixel above the box's top: Mono draws from the line at the pixel above, the line before would show. */
    if (!scroll) return (value - top - 2 + step) / step; /* its top at most that pixel above the box */
    line = (value - top - 1 + step / 2) / step + lines; /* from the line nearest the top (Mono's wheel moves 15 pixels) */
    if (line > (last - top + step - 1) / step) line = (last - top + step - 1) / step;
    value = line > 0 ? top + line * step + 1 : 0;
    args[0] = &value;
    call(forms, "ScrollBar", "set_Value", bar, args, 1, &failed);
    call(forms, "Control", "Invalidate", box, 0, 0, &failed); /* drawn whole: Mono moves the drawn lines, a half line with them */
    return !failed;
}

/* SB_VERT (1) of a text box; other windows and bars are at position 0. */
int GetScrollPos(intptr_t h, int bar) { return bar == 1 ? text_box_scroll(h, 0, 0) : 0; }
/* EM_LINESCROLL (182): lParam lines down (negative: up); other messages do nothing. */
static intptr_t send_message(intptr_t h, int msg, intptr_t w, intptr_t l) { return msg == 182 ? text_box_scroll(h, 1, (int)l) : 0; }
intptr_t SendMessage(intptr_t h, int msg, intptr_t w, intptr_t l) { return send_message(h, msg, w, l); }
intptr_t SendMessageA(intptr_t h, int msg, intptr_t w, intptr_t l) { return send_message(h, msg, w, l); }
intptr_t SendMessageW(intptr_t h, int msg, intptr_t w, intptr_t l) { return send_message(h, msg, w, l); }
