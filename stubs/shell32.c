/* Stand-in for Windows' shell32.dll: only IsUserAnAdmin, which frmMain_Load calls.
   Built into libshell32.so, where Mono finds it. Here the administrator is root. */
#include <unistd.h>

int IsUserAnAdmin(void)
{
    return geteuid() == 0;
}
