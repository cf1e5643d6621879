/* Stand-in for Windows' uxtheme.dll SetWindowTheme, which Skinning's SkinManager and DSTBench's
 * form (the progress bar, NativeTreeView) call to switch a control's visual style. Mono's
 * Windows Forms draws its controls itself and has no per-window themes to switch, so the call
 * answers success (S_OK) as the theme change has nothing further to do. Built as libuxtheme.so. */
#include <stdint.h>

int32_t SetWindowTheme(void *hwnd, const uint16_t *subAppName, const uint16_t *subIdList)
{
    return 0; /* S_OK */
}
