/* unlha32.dll の代わり（Mono/Linux 用）: Module9 が呼ぶ関数だけを持ち、展開は Debian の lhasa (lha) に渡す */
#include "arcstub.h"

unsigned short UnlhaGetVersion(void) { return 100; }
int UnlhaGetRunning(void) { return 0; }
int UnlhaCheckArchive(const char *file, int mode) { return magic(file, 2, "-l?\?-"); }

static void mk(char **v, char *a, char *d)
{
    static char w[4200]; char *x[] = {"lha", w, a, NULL};
    snprintf(w, sizeof w, "xfqw=%s", d);
    memcpy(v, x, sizeof x);
}
int Unlha(int hwnd, const char *cmd, char *out, int size) { return extract(cmd, mk); }
