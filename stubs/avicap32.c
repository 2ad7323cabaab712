/* Stand-in for avicap32.dll (Windows video capture) with one webcam behind it, built as
 * libavicap32.so for the WebCam module's Declares. Capture windows are kept here; the
 * capture-window messages sent through the user32 stand-in (SendMessageA) are answered by
 * capwin_message. A grabbed frame is a picture the camera draws (a sky gradient with a bar that
 * moves each frame), saved as a 24-bit BMP file where WM_CAP_FILE_SAVEDIB asks. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define WM_CAP_START 0x400
#define WM_CAP_DRIVER_CONNECT (WM_CAP_START + 10)
#define WM_CAP_DRIVER_DISCONNECT (WM_CAP_START + 11)
#define WM_CAP_FILE_SAVEDIB (WM_CAP_START + 25)
#define WM_CAP_SET_PREVIEW (WM_CAP_START + 50)
#define WM_CAP_SET_PREVIEWRATE (WM_CAP_START + 52)
#define WM_CAP_SET_SCALE (WM_CAP_START + 53)
#define WM_CAP_GRAB_FRAME (WM_CAP_START + 60)
#define W 160
#define H 120

struct capture_window { int connected, previewing, frame; };

int capGetDriverDescriptionA(short index, char *name, int name_size, char *version, int version_size)
{
    if (index != 0)
        return 0;
    snprintf(name, (size_t)name_size, "Stand-in webcam");
    snprintf(version, (size_t)version_size, "1.0");
    return 1;
}

void *capCreateCaptureWindowA(const char *title, int style, int x, int y, int w, int h, void *parent, int id)
{
    (void)title; (void)style; (void)x; (void)y; (void)w; (void)h; (void)parent; (void)id;
    return calloc(1, sizeof(struct capture_window));
}

static int save_frame(const struct capture_window *c, const char *path)
{
    uint8_t header[54] = {'B', 'M'};
    uint32_t size = 54 + W * H * 3, v;
    FILE *f = fopen(path, "wb");
    int x, y;
    if (!f)
        return 0;
    memcpy(header + 2, &size, 4);
    v = 54; memcpy(header + 10, &v, 4);
    v = 40; memcpy(header + 14, &v, 4);
    v = W; memcpy(header + 18, &v, 4);
    v = H; memcpy(header + 22, &v, 4);
    header[26] = 1; header[28] = 24;
    fwrite(header, 1, sizeof header, f);
    for (y = 0; y < H; y++)
        for (x = 0; x < W; x++) {
            int bar = (x / 8) % 20 == c->frame % 20;
            uint8_t px[3] = {(uint8_t)(bar ? 255 : 60 + y), (uint8_t)(bar ? 255 : 20 + y / 2), (uint8_t)(bar ? 255 : 10)};
            fwrite(px, 1, 3, f);
        }
    fclose(f);
    return 1;
}

/* The answer to a capture-window message, as SendMessageA returns it (0 = failed). */
intptr_t capwin_message(void *window, unsigned message, intptr_t wparam, intptr_t lparam)
{
    struct capture_window *c = window;
    if (!c)
        return 0;
    switch (message) {
    case WM_CAP_DRIVER_CONNECT: c->connected = (int)wparam == 0; return c->connected;
    case WM_CAP_DRIVER_DISCONNECT: c->connected = c->previewing = 0; return 1;
    case WM_CAP_SET_PREVIEW: c->previewing = c->connected && wparam; return c->connected;
    case WM_CAP_SET_PREVIEWRATE: case WM_CAP_SET_SCALE: return c->connected;
    case WM_CAP_GRAB_FRAME: c->frame += c->connected; return c->connected;
    case WM_CAP_FILE_SAVEDIB: return c->connected && save_frame(c, (const char *)lparam);
    }
    return 0;
}

void capwin_destroy(void *window) { free(window); }
