/* Stand-in for k8055d.dll, the driver of the Velleman K8055 USB I/O board, built as
 * libk8055d.so for VellmanK8055Card's Declares (only the functions it calls). One board answers
 * at card address 0. It keeps its eight digital outputs, two counters and their debounce times;
 * the five digital inputs and the pulses counted on inputs 1 and 2 are read from the file named
 * by K8055_INPUTS, one "name=value" a line: I1..I5 (0 or 1), C1, C2 (pulses). When K8055_STATE
 * names a file, the board writes its outputs and debounce times there after each call. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include "inputs.h"

static int open_address = -1, outputs, pulses_at_reset[2], debounce[2];

static int input(const char *name) { return input_value("K8055_INPUTS", name); }

static void save_state(void)
{
    const char *path = getenv("K8055_STATE");
    FILE *f = path ? fopen(path, "w") : NULL;
    if (!f)
        return;
    fprintf(f, "open=%d\noutputs=%d\ndebounce1=%d\ndebounce2=%d\n", open_address >= 0, outputs, debounce[0], debounce[1]);
    fclose(f);
}

int OpenDevice(int address)
{
    open_address = address == 0 ? 0 : -1;
    save_state();
    return open_address;
}

void CloseDevice(void)
{
    open_address = -1;
    save_state();
}

void SetDigitalChannel(int channel)
{
    if (open_address >= 0 && channel >= 1 && channel <= 8)
        outputs |= 1 << (channel - 1);
    save_state();
}

void ClearDigitalChannel(int channel)
{
    if (open_address >= 0 && channel >= 1 && channel <= 8)
        outputs &= ~(1 << (channel - 1));
    save_state();
}

void ClearAllDigital(void)
{
    if (open_address >= 0)
        outputs = 0;
    save_state();
}

/* Inputs 1..5 as bits 0..4. */
int ReadAllDigital(void)
{
    int i, word = 0;
    char name[3] = {'I', '1', 0};
    if (open_address < 0)
        return 0;
    for (i = 0; i < 5; i++) {
        name[1] = (char)('1' + i);
        if (input(name))
            word |= 1 << i;
    }
    return word;
}

int ReadCounter(int counter)
{
    if (open_address < 0 || counter < 1 || counter > 2)
        return 0;
    return input(counter == 1 ? "C1" : "C2") - pulses_at_reset[counter - 1];
}

void ResetCounter(int counter)
{
    if (open_address >= 0 && counter >= 1 && counter <= 2)
        pulses_at_reset[counter - 1] = input(counter == 1 ? "C1" : "C2");
}

void SetCounterDebounceTime(int counter, int milliseconds)
{
    if (open_address >= 0 && counter >= 1 && counter <= 2)
        debounce[counter - 1] = milliseconds;
    save_state();
}
