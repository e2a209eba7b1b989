/* urlmon.dll の代わり（Mono/Linux 用）: Form25 が呼ぶ UrlMkSetSessionOption のみ。ブラウザ部品が無いので何もせず 0 (S_OK) */
int UrlMkSetSessionOption(int option, const char *buffer, int length, int reserved) { return 0; }
