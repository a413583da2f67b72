/* Stand-in for the two user32.dll calls FormMain makes (RegisterHotKey, UnregisterHotKey),
   built as libuser32.so beside the exe so the form loads under Mono. There are no system-wide
   hot keys here: registration is only recorded, and no WM_HOTKEY is ever posted. */
#include <stdint.h>

#define MAX_KEYS 64
static struct { intptr_t hwnd; int32_t id; } keys[MAX_KEYS];
static int count;

int RegisterHotKey(intptr_t hwnd, int32_t id, int32_t modifiers, int32_t vk)
{
    (void)modifiers; (void)vk;
    for (int i = 0; i < count; i++)
        if (keys[i].hwnd == hwnd && keys[i].id == id) return 0;
    if (count == MAX_KEYS) return 0;
    keys[count].hwnd = hwnd; keys[count].id = id; count++;
    return 1;
}

int UnregisterHotKey(intptr_t hwnd, int32_t id)
{
    for (int i = 0; i < count; i++)
        if (keys[i].hwnd == hwnd && keys[i].id == id) { keys[i] = keys[--count]; return 1; }
    return 0;
}
