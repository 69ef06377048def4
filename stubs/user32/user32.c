/* A plain stand-in for the one call the converter makes into user32 (FindWindow, in PCDExists).
   It does not look for windows: it reports the measuring host's window as the host stand-in
   (stubs/PCDLRN) makes it known, that is, it returns non-zero while the file PCDLRN.active
   exists in the folder of this library (the program's folder), and 0 when it does not.
   The class and window names are not looked at. build.sh builds it with gcc into
   stubs/user32/bin/libuser32.so; the program's .exe.config maps USER32.DLL to it:
   <dllmap dll="USER32.DLL" target="libuser32.so"/>. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <libgen.h>
#include <stdio.h>
#include <string.h>
#include <unistd.h>

void *FindWindow(const void *lpClassName, const void *lpWindowName)
{
    Dl_info info;
    char lib[4096], marker[4200];
    if (!dladdr((void *)FindWindow, &info) || !info.dli_fname) return 0;
    strncpy(lib, info.dli_fname, sizeof lib - 1);
    lib[sizeof lib - 1] = 0;
    snprintf(marker, sizeof marker, "%s/PCDLRN.active", dirname(lib));
    return access(marker, F_OK) == 0 ? (void *)1 : 0;
}
