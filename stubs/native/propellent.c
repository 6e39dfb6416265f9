/*
 * Stand-in for Parallax's Propellent.dll (Mono finds it as libPropellent.so), the library that
 * finds a Propeller chip on the serial ports. Only the functions Regul5 calls are here.
 * GetPropellerVersion answers "<port> : <chip version>" for the port named by the setting
 * PROPELLENT_PORT (environment variable; e.g. /dev/ttyUSB0, where stubs/devices/propeller_sim.py
 * listens) when that port can be opened, and "" (no chip found) otherwise.
 */
#include <fcntl.h>
#include <stdio.h>
#include <stdlib.h>
#include <unistd.h>

static char answer[300];

void InitPropellent(void *winHandle, int storePrefs, const char *regPath)
{
    (void)winHandle; (void)storePrefs; (void)regPath;
}

void SetGUIMode(int mode)
{
    (void)mode;
}

void FinalizePropellent(void)
{
}

const char *GetPropellerVersion(void)
{
    const char *port = getenv("PROPELLENT_PORT");
    int fd;
    answer[0] = '\0';
    if (!port || !*port) return answer;
    fd = open(port, O_RDWR | O_NOCTTY | O_NONBLOCK);
    if (fd < 0) return answer;
    close(fd);
    snprintf(answer, sizeof answer, "%s : 1", port);   /* P8X32A reports chip version 1 */
    return answer;
}
