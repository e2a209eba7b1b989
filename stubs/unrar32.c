/* unrar32.dll の代わり（Mono/Linux 用）: Module9 が呼ぶ関数だけを持ち、展開は Debian の unar に渡す */
#include "arcstub.h"

unsigned short UnrarGetVersion(void) { return 100; }
int UnrarGetRunning(void) { return 0; }
int UnrarCheckArchive(const char *file, int mode) { return magic(file, 0, "Rar!\x1a\x07"); }

static void mk(char **v, char *a, char *d)
{
    char *x[] = {"unar", "-q", "-f", "-D", "-o", d, a, NULL};
    memcpy(v, x, sizeof x);
}
int Unrar(int hwnd, const char *cmd, char *out, int size) { return extract(cmd, mk); }
