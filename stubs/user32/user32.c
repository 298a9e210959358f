/* Stand-in for the Windows user32.dll, built as libuser32.so beside the executables so that
 * Mono finds it. It holds only the entry points the programs declare. There is no Windows cursor,
 * caret or button shield under X11: each call does nothing and reports success, and the programs
 * go on as they would after a successful call. */
#include <stdint.h>

int LoadCursorA(int instance, int cursor) { (void)instance; return cursor; }
int SetCursor(int cursor) { return cursor; }
int HideCaret(intptr_t window) { (void)window; return 1; }
int ShowCaret(intptr_t window) { (void)window; return 1; }
intptr_t SendMessage(intptr_t window, unsigned msg, uintptr_t wparam, intptr_t lparam)
{
    (void)window; (void)msg; (void)wparam; (void)lparam;
    return 0;
}
