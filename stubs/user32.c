/* Stand-in for Windows' user32.dll keybd_event, built as libuser32.so beside the program, where
 * Mono looks for "user32". Print Screen (VK_SNAPSHOT) going down leaves word, as a file in the
 * temporary folder, that a Print Screen is waiting; the stand-in clipboard (Clipboard.vb) carries
 * it out when the clipboard is next read. The key stays down until its key-up is sent: a key-down
 * while it is down is a repeat and takes no picture. Other keys do nothing. */
#include <stdio.h>
#include <stdint.h>
#include <stdlib.h>

#define VK_SNAPSHOT 0x2C
#define KEYEVENTF_KEYUP 2

static int snapshot_down;

void keybd_event(unsigned char bVk, unsigned char bScan, uint32_t dwFlags, uintptr_t dwExtraInfo)
{
    char path[4096];
    const char *tmp = getenv("TMPDIR");
    FILE *f;
    if (bVk != VK_SNAPSHOT)
        return;
    if (dwFlags & KEYEVENTF_KEYUP) {
        snapshot_down = 0;
        return;
    }
    if (snapshot_down)
        return;
    snapshot_down = 1;
    snprintf(path, sizeof path, "%s/ImageGrabber.printscreen", tmp && *tmp ? tmp : "/tmp");
    f = fopen(path, "w");
    if (f)
        fclose(f);
}
