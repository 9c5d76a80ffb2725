/* Stand-in for Windows' user32.dll keybd_event, built as libuser32.so beside the program, where
 * Mono looks for "user32". Print Screen (VK_SNAPSHOT) key down leaves word, as a file in the
 * temporary folder, that a Print Screen is waiting; the stand-in clipboard (Clipboard.vb) carries
 * it out when the clipboard is next read. Other keys do nothing. */
#include <stdio.h>
#include <stdlib.h>

#define VK_SNAPSHOT 0x2C
#define KEYEVENTF_KEYUP 2

void keybd_event(unsigned char bVk, unsigned char bScan, long dwFlags, long dwExtraInfo)
{
    char path[4096];
    const char *tmp = getenv("TMPDIR");
    FILE *f;
    if (bVk != VK_SNAPSHOT || (dwFlags & KEYEVENTF_KEYUP))
        return;
    snprintf(path, sizeof path, "%s/ImageGrabber.printscreen", tmp && *tmp ? tmp : "/tmp");
    f = fopen(path, "w");
    if (f)
        fclose(f);
}
