/* Stand-in for the two user32.dll calls the WebCam module makes on its capture window,
 * built as libuser32.so: SendMessageA hands the message to the avicap32 stand-in, and
 * DestroyWindow closes the capture window there. */
#include <stdint.h>

intptr_t capwin_message(void *window, unsigned message, intptr_t wparam, intptr_t lparam);
void capwin_destroy(void *window);

intptr_t SendMessageA(void *window, unsigned message, int wparam, intptr_t lparam)
{
    return capwin_message(window, message, wparam, lparam);
}

int DestroyWindow(void *window)
{
    capwin_destroy(window);
    return 1;
}
