/* Stand-in for coredll, Windows CE's system DLL: the few calls this program makes.
   There is no device display here, so each call prints on standard error what it did. */
#include <stdio.h>
#include <string.h>
#include <stdint.h>

#define SETPOWERMANAGEMENT 6147

void SystemIdleTimerReset(void)
{
    fprintf(stderr, "coredll: idle timer reset\n");
}

/* The screen's device context; there is only the one. */
void *GetDC(void *window)
{
    (void)window;
    return (void *)1;
}

int ReleaseDC(void *window, void *context)
{
    (void)window;
    (void)context;
    return 1;
}

/* SETPOWERMANAGEMENT takes a VIDEO_POWER_MANAGEMENT: Length, DPMSVersion, PowerState. */
int ExtEscape(void *context, int escape, int inputSize, const char *input, int outputSize, char *output)
{
    int32_t state;
    (void)context;
    (void)outputSize;
    (void)output;
    if (escape != SETPOWERMANAGEMENT || inputSize < 12 || input == NULL)
        return 0;
    memcpy(&state, input + 8, sizeof state);
    if (state == 1)
        fprintf(stderr, "coredll: display power on\n");
    else if (state == 4)
        fprintf(stderr, "coredll: display power off\n");
    else
        fprintf(stderr, "coredll: display power state %d\n", (int)state);
    return 1;
}
