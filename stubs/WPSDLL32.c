/* Stand-in for WPSDLL32.DLL, the Windows driver of the WPS box (a device that can't be had here).
   PSBOXIO answers as a box would, set by the environment on each call:
   PSBOX_PORT the box's port (unset: no box, every port answers 1), PSBOX_CODE the code it answers
   with (0 when unset), PSBOX_DATA the value a read (no = 1) puts into dat when the code is 0. */
#include <stdlib.h>

static int setting(const char *name, int unset)
{
    const char *value = getenv(name);
    return value && *value ? atoi(value) : unset;
}

int PSBOXIO(int did, int comp, int area, int no, int id, int PortNo, int sw, int *dat)
{
    int code;
    if (setting("PSBOX_PORT", -1) != PortNo)
        return 1;
    code = setting("PSBOX_CODE", 0);
    if (no == 1 && code == 0)
        *dat = setting("PSBOX_DATA", 0);
    return code;
}
