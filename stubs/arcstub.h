/* unrar32.c / unlha32.c 共通: DLL のコマンドライン "[-]x 書庫 展開先\ *" を読み、Debian の展開ツールに渡す */
#include <stdio.h>
#include <string.h>
#include <spawn.h>
#include <sys/wait.h>
extern char **environ;

/* 次の語（"..." 可）を取り出し、'\' を '/' にする。語がなければ 0 */
static int token(const char **p, char *out, size_t n)
{
    size_t i = 0; int q = 0;
    while (**p == ' ') (*p)++;
    if (!**p) return 0;
    for (; **p && (q || **p != ' '); (*p)++) {
        if (**p == '"') { q = !q; continue; }
        if (i + 1 < n) out[i++] = **p == '\\' ? '/' : **p;
    }
    out[i] = 0;
    return 1;
}

/* ファイルの off バイト目から m と一致するか（'?' は任意の 1 バイト） */
static int magic(const char *path, long off, const char *m)
{
    char f[4096], b[16] = {0}; size_t i, n = strlen(m);
    snprintf(f, sizeof f, "%s", path);
    for (i = 0; f[i]; i++) if (f[i] == '\\') f[i] = '/';
    FILE *fp = fopen(f, "rb");
    if (!fp) return 0;
    i = fseek(fp, off, SEEK_SET) == 0 ? fread(b, 1, n, fp) : 0;
    fclose(fp);
    if (i < n) return 0;
    for (i = 0; i < n; i++) if (m[i] != '?' && m[i] != b[i]) return 0;
    return 1;
}

/* cmd ("x"/"-x") の後の書庫と展開先を取り、mk(argv, 書庫, 展開先) で作ったコマンドを実行。成功で 0 */
static int extract(const char *line, void (*mk)(char **, char *, char *))
{
    static char c[64], a[4096], d[4096]; char *argv[12]; int st;
    if (!line || !token(&line, c, sizeof c) || !token(&line, a, sizeof a) || !token(&line, d, sizeof d)) return 1;
    mk(argv, a, d);
    pid_t pid;
    if (posix_spawnp(&pid, argv[0], NULL, NULL, argv, environ) || waitpid(pid, &st, 0) < 0) return 1;
    return WIFEXITED(st) && WEXITSTATUS(st) == 0 ? 0 : 1;
}
