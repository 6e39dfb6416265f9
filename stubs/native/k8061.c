/*
 * Stand-in for the Velleman K8061 USB I/O card and its k8061.dll (Mono finds it as libk8061.so).
 * A plain loopback card: eight analog outputs (0..255) are wired to the eight analog inputs
 * (0..1023, the same voltage: in = out * 1023 / 255) and the eight digital outputs to the eight
 * digital inputs, so values written by the program come back on its inputs. One card, address 0;
 * it is powered and connected while it is open. Only the functions Regul5 calls are here.
 */
#include <string.h>

static int opened = 0;
static int analog_out[9];      /* index 1..8 */
static int digital_out = 0;

int OpenDevice(void)
{
    if (opened) return -1;     /* already open */
    opened = 1;
    return 0;                  /* card address */
}

void CloseDevices(void)
{
    opened = 0;
}

int Connected(int card)
{
    return opened && card == 0;
}

int PowerGood(int card)
{
    return opened && card == 0;
}

void OutputAnalogChannel(int card, int channel, int data)
{
    if (!opened || card != 0 || channel < 1 || channel > 8) return;
    if (data < 0) data = 0;
    if (data > 255) data = 255;
    analog_out[channel] = data;
}

void ClearAllAnalog(int card)
{
    if (opened && card == 0) memset(analog_out, 0, sizeof analog_out);
}

/* Fills buffer[0..7] with analog inputs 1..8. */
void ReadAllAnalog(int card, int *buffer)
{
    int c;
    if (!opened || card != 0) return;
    for (c = 1; c <= 8; c++) buffer[c - 1] = analog_out[c] * 1023 / 255;
}

void OutputAllDigital(int card, int data)
{
    if (opened && card == 0) digital_out = data & 0xFF;
}

void ClearAllDigital(int card)
{
    if (opened && card == 0) digital_out = 0;
}

int ReadAllDigital(int card)
{
    return (opened && card == 0) ? digital_out : 0;
}
