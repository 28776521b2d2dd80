/* Stand-in for the Windows DLL advapi32.dll: only GetUserNameA, which mmLib.init calls to stamp
   the user name into the block header. It gives the name of the user the process runs as. */
#include <pwd.h>
#include <string.h>
#include <unistd.h>

/* Writes the name and its closing NUL into buffer; size holds the buffer's length on entry and
   the characters written, NUL included, on return. Returns 0 when the name is unknown or does not
   fit. */
int GetUserNameA(char *buffer, int *size)
{
    struct passwd *pw = getpwuid(geteuid());
    int need;

    if (pw == NULL)
        return 0;
    need = (int)strlen(pw->pw_name) + 1;
    if (need > *size) {
        *size = need;
        return 0;
    }
    memcpy(buffer, pw->pw_name, need);
    *size = need;
    return 1;
}
