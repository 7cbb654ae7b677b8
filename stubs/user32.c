/* Stand-in for Windows' user32.dll, which Mono on Linux does not have: the keyboard-hook calls
   that the add-in makes (SetWindowsHookEx, CallNextHookEx, UnhookWindowsHookEx, GetKeyState),
   and keybd_event, through which the Word stand-in hands its thread's key presses and releases
   to the hooks, as Windows does. Built with gcc into libuser32.so. */
#include <stdint.h>

#define WH_KEYBOARD 2
#define HC_ACTION 0
#define KEYEVENTF_KEYUP 2
#define MAX_HOOKS 16

typedef intptr_t (*HOOKPROC)(int code, uintptr_t wParam, intptr_t lParam);

static HOOKPROC hooks[MAX_HOOKS]; /* a handle is its index + 1; the newest hook runs first */
static int hook_count;
static unsigned char key_down[256];

intptr_t SetWindowsHookEx(int idHook, HOOKPROC lpfn, intptr_t hMod, unsigned int dwThreadId)
{
    if (idHook != WH_KEYBOARD || lpfn == 0 || hook_count == MAX_HOOKS)
        return 0;
    hooks[hook_count++] = lpfn;
    return hook_count;
}

int UnhookWindowsHookEx(intptr_t hhk)
{
    if (hhk < 1 || hhk > hook_count || hooks[hhk - 1] == 0)
        return 0;
    hooks[hhk - 1] = 0;
    while (hook_count > 0 && hooks[hook_count - 1] == 0)
        hook_count--;
    return 1;
}

/* Runs the hook installed before hhk, if any. */
intptr_t CallNextHookEx(intptr_t hhk, int nCode, uintptr_t wParam, intptr_t lParam)
{
    for (intptr_t i = hhk - 2; i >= 0; i--)
        if (hooks[i])
            return hooks[i](nCode, wParam, lParam);
    return 0;
}

/* The high bit is set while the key is down. */
short GetKeyState(int nVirtKey)
{
    return key_down[nVirtKey & 0xFF] ? (short)0x8000 : 0;
}

void keybd_event(unsigned char bVk, unsigned char bScan, unsigned int dwFlags, uintptr_t dwExtraInfo)
{
    int up = (dwFlags & KEYEVENTF_KEYUP) != 0;
    /* Left and right Shift, Ctrl and Alt (A0 to A5) also count as the plain key (10 to 12). */
    key_down[bVk] = !up;
    if (bVk >= 0xA0 && bVk <= 0xA5)
        key_down[0x10 + (bVk - 0xA0) / 2] = !up;
    /* lParam: repeat count 1, the scan code, and bits 30 and 31 set on release. */
    intptr_t lParam = (intptr_t)(1u | ((unsigned int)bScan << 16) | (up ? 0xC0000000u : 0u));
    for (int i = hook_count - 1; i >= 0; i--)
        if (hooks[i]) {
            hooks[i](HC_ACTION, bVk, lParam);
            break;
        }
}
