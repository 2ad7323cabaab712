/* Stand-in for ftd2xx.dll (FTDI D2XX driver) with one MiveVia USB module behind it.
 * Built as libftd2xx.so, which Mono loads for DCMlib's DllImport("ftd2xx.dll").
 * It answers the module's frames as DCMClass expects: 'D','C', command, two data bytes and an
 * XOR check byte in; a one-byte ack (0 = OK) and the reply bytes with their check byte out.
 * The module keeps its digital outputs, relays, analog outputs and counter (min/max, debounce).
 * Digital and analog inputs are read from the file named by MIVEVIA_INPUTS, one "name=value"
 * a line: I1..I4 (input lines, 0 or 1), A1, A2 (analog inputs), C (encoder pulses counted).
 * When MIVEVIA_STATE names a file, the module writes its outputs and settings there after each
 * command, so a person or a test can see them. With MIVEVIA_HELD=1, another FTDI device, held by
 * another program, is listed ahead of the module and does not open. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include "inputs.h"

#define FT_OK 0
#define FT_INVALID_HANDLE 1
#define FT_DEVICE_NOT_FOUND 2
#define FT_DEVICE_NOT_OPENED 3
#define FT_INVALID_PARAMETER 6
#define FT_LIST_NUMBER_ONLY 0x80000000u
#define FT_LIST_BY_INDEX 0x40000000u
#define HANDLE 1u
#define ANALOG_MAX 1023
#define FIRMWARE 2 /* DCMClass shows (2 - 1) / 10 + 1 = 1.1 */

static const char serial[] = "DCM00001", held_serial[] = "FT000001";
static uint8_t outputs, relays;
static int16_t analog_out[2], counter_max = 32767, counter_min = -32768;
static int32_t counter, counter_pulses_at_reset, rotation;
static uint16_t debounce;
static uint8_t rx[16];
static uint32_t rx_len;

static int input(const char *name) { return input_value("MIVEVIA_INPUTS", name); }

static uint32_t held(void)
{
    const char *h = getenv("MIVEVIA_HELD");
    return h && strcmp(h, "1") == 0;
}

static int16_t clamp(int32_t v)
{
    return (int16_t)(v > counter_max ? counter_max : v < counter_min ? counter_min : v);
}

/* The counter follows the encoder pulses (C in the inputs file) and the rotation steps since the
 * last reset, held within min and max. */
static int16_t counter_now(void)
{
    counter = clamp(input("C") - counter_pulses_at_reset + rotation);
    return (int16_t)counter;
}

/* Digital word: inputs 1-4 at bits 12-15, outputs at bits 16-23 (channel 2 at bit 18, channel 3
 * at bit 17), relays at bits 24-31. */
static uint32_t digital_word(void)
{
    static const int out_bit[8] = {16, 18, 17, 19, 20, 21, 22, 23};
    uint32_t w = 0;
    int i;
    for (i = 0; i < 4; i++) {
        char name[4] = {'I', (char)('1' + i), 0};
        if (input(name))
            w |= 1u << (12 + i);
    }
    for (i = 0; i < 8; i++)
        if (outputs & (1u << i))
            w |= 1u << out_bit[i];
    return w | (uint32_t)relays << 24;
}

static void reply(uint8_t ack, const uint8_t *data, int n)
{
    uint8_t check = 0;
    int i;
    rx_len = 0;
    rx[rx_len++] = ack;
    for (i = 0; i < n; i++) {
        rx[rx_len++] = data[i];
        check ^= data[i];
    }
    if (n > 0)
        rx[rx_len++] = check;
}

static void reply16(int16_t v)
{
    uint8_t d[2] = {(uint8_t)v, (uint8_t)((uint16_t)v >> 8)};
    reply(0, d, 2);
}

static void command(uint8_t cmd, uint8_t b1, uint8_t b2)
{
    int16_t value = (int16_t)(b1 | b2 << 8);
    uint8_t d[4];
    uint32_t w;
    switch (cmd) {
    case 1: d[0] = 2; reply(0, d, 1); return;                     /* authorisation key */
    case 2: outputs = b1; break;
    case 3: case 5: case 29: case 30:
        if (b1 > 7) { reply(1, NULL, 0); return; }
        if (cmd == 3) outputs &= (uint8_t)~(1u << b1);
        if (cmd == 5) outputs |= (uint8_t)(1u << b1);
        if (cmd == 29) relays &= (uint8_t)~(1u << b1);
        if (cmd == 30) relays |= (uint8_t)(1u << b1);
        break;
    case 4: outputs = 0; break;
    case 6: outputs = 0xFF; break;
    case 7:                                                      /* input line b1 + 1 */
        d[0] = (uint8_t)(b1 < 4 ? (digital_word() >> (12 + b1)) & 1 : 0);
        reply(0, d, 1);
        return;
    case 8:
        w = digital_word();
        d[0] = (uint8_t)w; d[1] = (uint8_t)(w >> 8); d[2] = (uint8_t)(w >> 16); d[3] = (uint8_t)(w >> 24);
        reply(0, d, 4);
        return;
    case 9: reply16(counter_now()); return;
    case 10: counter_pulses_at_reset = input("C"); rotation = 0; counter = 0; break;
    case 11: debounce = (uint16_t)value; break;
    case 12: counter_max = value; break;
    case 13: counter_min = value; break;
    case 14: rotation -= (uint16_t)value; break;
    case 15: rotation += (uint16_t)value; break;
    case 16:
        if (b1 < 1 || b1 > 2) { reply(1, NULL, 0); return; }
        reply16((int16_t)input(b1 == 1 ? "A1" : "A2"));
        return;
    case 17: {
        int16_t a1 = (int16_t)input("A1"), a2 = (int16_t)input("A2");
        d[0] = (uint8_t)a1; d[1] = (uint8_t)((uint16_t)a1 >> 8);
        d[2] = (uint8_t)a2; d[3] = (uint8_t)((uint16_t)a2 >> 8);
        reply(0, d, 4);
        return;
    }
    case 18: analog_out[0] = value; break;
    case 24: analog_out[1] = value; break;
    case 20: case 23:
        if (b1 < 1 || b1 > 2) { reply(1, NULL, 0); return; }
        analog_out[b1 - 1] = (int16_t)(cmd == 23 ? ANALOG_MAX : 0);
        break;
    case 21: analog_out[0] = analog_out[1] = ANALOG_MAX; break;
    case 22: analog_out[0] = analog_out[1] = 0; break;
    case 25: reply16(counter_max); return;
    case 26: reply16(counter_min); return;
    case 27: d[0] = FIRMWARE; reply(0, d, 1); return;
    case 28: relays = b1; break;
    default: reply(2, NULL, 0); return;                          /* unknown command */
    }
    reply(0, NULL, 0);
}

static void save_state(void)
{
    const char *path = getenv("MIVEVIA_STATE");
    FILE *f = path ? fopen(path, "w") : NULL;
    if (!f)
        return;
    fprintf(f, "outputs=%u\nrelays=%u\nanalog_out1=%d\nanalog_out2=%d\ncounter_min=%d\ncounter_max=%d\ndebounce=%u\n",
            outputs, relays, analog_out[0], analog_out[1], counter_min, counter_max, debounce);
    fclose(f);
}

uint32_t FT_ListDevices(void *arg1, void *arg2, uint32_t flags)
{
    if (flags & FT_LIST_NUMBER_ONLY) {
        *(uint32_t *)arg1 = 1 + held();
        return FT_OK;
    }
    if (flags & FT_LIST_BY_INDEX) {
        if ((uint32_t)(uintptr_t)arg1 >= 1 + held())
            return FT_DEVICE_NOT_FOUND;
        strcpy((char *)arg2, (uint32_t)(uintptr_t)arg1 < held() ? held_serial : serial);
        return FT_OK;
    }
    return FT_INVALID_PARAMETER;
}

uint32_t FT_OpenEx(void *serial_number, uint32_t flags, uint32_t *handle)
{
    (void)flags;
    if (serial_number && held() && strcmp((const char *)serial_number, held_serial) == 0)
        return FT_DEVICE_NOT_OPENED;
    if (!serial_number || strcmp((const char *)serial_number, serial) != 0)
        return FT_DEVICE_NOT_FOUND;
    *handle = HANDLE;
    rx_len = 0;
    return FT_OK;
}

uint32_t FT_Close(uint32_t h) { return h == HANDLE ? FT_OK : FT_INVALID_HANDLE; }

uint32_t FT_Write(uint32_t h, uint8_t *buf, uint32_t n, uint32_t *written)
{
    if (h != HANDLE)
        return FT_INVALID_HANDLE;
    *written = n;
    if (n != 6 || buf[0] != 'D' || buf[1] != 'C' || (buf[0] ^ buf[1] ^ buf[2] ^ buf[3] ^ buf[4]) != buf[5])
        reply(3, NULL, 0);                                       /* bad frame */
    else
        command(buf[2], buf[3], buf[4]);
    save_state();
    return FT_OK;
}

uint32_t FT_Read(uint32_t h, uint8_t *buf, uint32_t n, uint32_t *got)
{
    if (h != HANDLE)
        return FT_INVALID_HANDLE;
    *got = n < rx_len ? n : rx_len;
    memcpy(buf, rx, *got);
    memmove(rx, rx + *got, rx_len - *got);
    rx_len -= *got;
    return FT_OK;
}

uint32_t FT_GetStatus(uint32_t h, uint32_t *in_rx, uint32_t *in_tx, uint32_t *event)
{
    *in_rx = rx_len;
    *in_tx = 0;
    *event = 0;
    return h == HANDLE ? FT_OK : FT_INVALID_HANDLE;
}

uint32_t FT_Purge(uint32_t h, uint32_t mask) { (void)mask; return h == HANDLE ? FT_OK : FT_INVALID_HANDLE; }
uint32_t FT_ResetDevice(uint32_t h) { rx_len = 0; return h == HANDLE ? FT_OK : FT_INVALID_HANDLE; }
uint32_t FT_SetUSBParameters(uint32_t h, uint32_t in, uint32_t out) { (void)in; (void)out; return h == HANDLE ? FT_OK : FT_INVALID_HANDLE; }
uint32_t FT_SetLatencyTimer(uint32_t h, uint8_t t) { (void)t; return h == HANDLE ? FT_OK : FT_INVALID_HANDLE; }
uint32_t FT_SetDivisor(uint32_t h, uint16_t d) { (void)d; return h == HANDLE ? FT_OK : FT_INVALID_HANDLE; }
uint32_t FT_SetDataCharacteristics(uint32_t h, uint8_t w, uint8_t s, uint8_t p) { (void)w; (void)s; (void)p; return h == HANDLE ? FT_OK : FT_INVALID_HANDLE; }
uint32_t FT_SetTimeouts(uint32_t h, uint32_t r, uint32_t w) { (void)r; (void)w; return h == HANDLE ? FT_OK : FT_INVALID_HANDLE; }
uint32_t FT_SetFlowControl(uint32_t h, uint16_t f, uint8_t on, uint8_t off) { (void)f; (void)on; (void)off; return h == HANDLE ? FT_OK : FT_INVALID_HANDLE; }
uint32_t FT_SetChars(uint32_t h, uint8_t a, uint8_t b, uint8_t c, uint8_t d) { (void)a; (void)b; (void)c; (void)d; return h == HANDLE ? FT_OK : FT_INVALID_HANDLE; }
