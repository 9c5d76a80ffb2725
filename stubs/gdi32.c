/* Stand-in for Windows' gdi32.dll DeleteObject, built as libgdi32.so beside the program. Mono maps
 * gdi32 to libgdiplus, which has no DeleteObject; ImageGrabber.exe.config sends this one function
 * here. libgdiplus makes the handle of Bitmap.GetHbitmap as an image of its own, so deleting it
 * disposes that image. */
int GdipDisposeImage(void *image);

int DeleteObject(void *hObject)
{
    return GdipDisposeImage(hObject) == 0;
}
