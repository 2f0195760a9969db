/* Stand-in for Windows' user32 library: only GetWindowThreadProcessId, which
 * clsUniversal.KillExcelInstanceById calls. Built into libuser32.so beside PRIVONOR.exe, which
 * Mono loads for Lib "user32". Here a window handle is the id of the placeholder process of the
 * Excel stand-in, so that process owns the window, and its single (main) thread has the same id. */
#include <stdint.h>

uint32_t GetWindowThreadProcessId(intptr_t hWnd, uint32_t *lpdwProcessId)
{
    /* Callers pass the handle as a 32-bit value: only its low 32 bits count. */
    uint32_t id = (uint32_t)(int32_t)hWnd;
    if (lpdwProcessId)
        *lpdwProcessId = id;
    return id;
}
