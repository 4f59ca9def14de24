/* Stands in for the Windows DLL functions that DuoAdvanced calls (gdi32.dll, dwmapi.dll,
   user32.dll); mapped to this library with <dllmap> in DuoAdvanced.exe.config. */
#include <stddef.h>
#include <stdint.h>

/* libgdiplus flat API. On Mono a region handle (HRGN) is a GDI+ GpRegion pointer, which is
   what System.Drawing.Region.FromHrgn takes. */
typedef void GpPath;
typedef void GpRegion;
extern int GdipCreatePath(int fillMode, GpPath **path);
extern int GdipAddPathArcI(GpPath *path, int x, int y, int width, int height, float startAngle, float sweepAngle);
extern int GdipAddPathRectangleI(GpPath *path, int x, int y, int width, int height);
extern int GdipClosePathFigure(GpPath *path);
extern int GdipCreateRegionPath(GpPath *path, GpRegion **region);
extern int GdipDeletePath(GpPath *path);
extern int GdipDeleteRegion(GpRegion *region);

/* A rectangle from (left, top) up to but not including (right, bottom), its corners rounded by
   an ellipse of w by h. Returns NULL on failure. */
GpRegion *CreateRoundRectRgn(int left, int top, int right, int bottom, int w, int h)
{
    GpPath *path = NULL;
    GpRegion *region = NULL;
    int width = right - left, height = bottom - top;

    if (w > width) w = width;
    if (h > height) h = height;
    if (GdipCreatePath(0, &path) != 0)
        return NULL;
    if (w < 2 || h < 2) {
        GdipAddPathRectangleI(path, left, top, width, height);
    } else {
        GdipAddPathArcI(path, left, top, w, h, 180, 90);
        GdipAddPathArcI(path, right - w, top, w, h, 270, 90);
        GdipAddPathArcI(path, right - w, bottom - h, w, h, 0, 90);
        GdipAddPathArcI(path, left, bottom - h, w, h, 90, 90);
        GdipClosePathFigure(path);
    }
    if (GdipCreateRegionPath(path, &region) != 0)
        region = NULL;
    GdipDeletePath(path);
    return region;
}

/* Only the regions made above are passed here. Nonzero on success. */
int DeleteObject(void *hObject)
{
    return hObject != NULL && GdipDeleteRegion(hObject) == 0;
}

/* There is no desktop compositor: composition is off. S_OK. */
int32_t DwmIsCompositionEnabled(int32_t *pfEnabled)
{
    *pfEnabled = 0;
    return 0;
}

/* There is no Windows window to title: nothing is set, and 0 reports the failure. */
int SetWindowTextA(void *hWnd, const char *lpString)
{
    (void)hWnd;
    (void)lpString;
    return 0;
}
