/* Stand-in for user32.dll's keybd_event (the IME's keys) on a machine without Windows.
   The IME is the host and there is none here: it only says on stderr which key was sent. */
#include <stdio.h>

void keybd_event(unsigned char bVk, unsigned char bScan, int dwFlags, int dwExtraInfo)
{
    (void)bScan; (void)dwFlags; (void)dwExtraInfo;
    fprintf(stderr, "keybd_event: vk=0x%02X\n", bVk);
}
