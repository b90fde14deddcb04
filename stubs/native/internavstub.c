/* Stand-in for the Windows DLLs that src/ declares (msvcrt, user32, kernel32, advapi32, SCARD32,
 * inpout32), mapped here by the dllmap entries of src/App.config under Mono.
 * Window, cursor, hook and clipboard calls do nothing; SetLocalTime and ExitWindowsEx refuse
 * (return 0) and print what was asked; the INI reads parse the file for real.
 * Devices: the folder named by INTERNAV_DEVICES is the smart card reader and LPT1.
 *   card        the card is in while this file exists; its text is the card memory (32..255)
 *   card.pin    the card's PIN (no file: the card is unprotected)
 *   card.serial the card's serial (no file: "00000000")
 *   lpt1        the number that the status port reads (no file: 127, the idle code) */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <uchar.h>

/* ---- msvcrt ---- */
int _controlfp(int new_value, int mask) { return 0; }

/* ---- user32 ---- */
long FindWindowA(const char *cls, const char *name) { return 0; }
long FindWindowExA(long a, long b, const char *c, const char *d) { return 0; }
long ShowWindow(long hwnd, long cmd) { return 0; }
long EnableWindow(long hwnd, long enable) { return 0; }
long GetWindow(long hwnd, long cmd) { return 0; }
long GetClassNameA(long hwnd, char *cls, long max) { return 0; }
int SetWindowPos(int h, int after, int x, int y, int cx, int cy, int flags) { return 0; }
int GetCursorPos(int *point) { if (point) point[0] = point[1] = 0; return 1; }
int SetCursorPos(int x, int y) { return 1; }
void mouse_event(long flags, long dx, long dy, long data, long extra) {}
int SystemParametersInfo(int action, int param, const char *value, int ini) {
    printf("SystemParametersInfo %d %s\n", action, value ? value : ""); fflush(stdout); return 1;
}
int SystemParametersInfoA(int action, int param, const char *value, int ini) { return SystemParametersInfo(action, param, value, ini); }
void *SetWindowsHookEx(int id, void *proc, void *module, int thread) { return (void *)1; }
void *SetWindowsHookExA(int id, void *proc, void *module, int thread) { return (void *)1; }
int UnhookWindowsHookEx(void *hook) { return 1; }
void *CallNextHookEx(void *hook, int code, void *w, void *l) { return 0; }
int ExitWindowsEx(int flags, int reason) { printf("ExitWindowsEx %d refused\n", flags); fflush(stdout); return 0; }
int OpenClipboard(int hwnd) { return 0; }
int CloseClipboard(void) { return 0; }
int RegisterClipboardFormat(const char *name) { return 0; }
int RegisterClipboardFormatA(const char *name) { return 0; }
void *GetClipboardData(int format) { return 0; }

/* ---- advapi32 ---- */
int OpenProcessToken(void *process, int access, void **token) { *token = 0; return 0; }
int LookupPrivilegeValue(const char *sys, const char *name, long long *luid) { return 0; }
int LookupPrivilegeValueA(const char *sys, const char *name, long long *luid) { return 0; }
int AdjustTokenPrivileges(void *token, int all, void *state, int len, void *prev, void *ret) { return 0; }

/* ---- kernel32 ---- */
void *GetCurrentProcess(void) { return (void *)-1; }
void *GetModuleHandle(const char *name) { return 0; }
void *GetModuleHandleA(const char *name) { return 0; }
int SetLocalTime(const short *t) {
    printf("SetLocalTime %04d-%02d-%02d %02d:%02d:%02d refused\n", t[0], t[1], t[3], t[4], t[5], t[6]);
    fflush(stdout); return 0;
}
long GetSystemDirectoryW(char16_t *buffer, int size) { if (size > 0) buffer[0] = 0; return 0; }
long GetDesktopDirectoryW(char16_t *buffer, int size) { if (size > 0) buffer[0] = 0; return 0; }

/* The value of key in [section] of file, copied to out; 1 when found. */
static int ini_value(const char *section, const char *key, const char *file, char *out, size_t size) {
    FILE *f = fopen(file, "r");
    char line[1024], current[256] = "";
    int found = 0;
    if (!f) return 0;
    while (!found && fgets(line, sizeof line, f)) {
        char *s = line, *e;
        while (isspace((unsigned char)*s)) s++;
        for (e = s + strlen(s); e > s && isspace((unsigned char)e[-1]); ) *--e = 0;
        if (*s == '[') {
            char *close = strchr(s, ']');
            if (close) { *close = 0; snprintf(current, sizeof current, "%s", s + 1); }
        } else if (strcasecmp(current, section) == 0) {
            char *eq = strchr(s, '=');
            if (!eq) continue;
            for (e = eq; e > s && isspace((unsigned char)e[-1]); e--) ;
            *e = 0;
            if (strcasecmp(s, key) == 0) {
                char *v = eq + 1;
                while (isspace((unsigned char)*v)) v++;
                snprintf(out, size, "%s", v);
                found = 1;
            }
        }
    }
    fclose(f);
    return found;
}

int GetPrivateProfileInt(const char *section, const char *key, int def, const char *file) {
    char v[256];
    return ini_value(section, key, file, v, sizeof v) ? atoi(v) : def;
}
int GetPrivateProfileIntA(const char *section, const char *key, int def, const char *file) {
    return GetPrivateProfileInt(section, key, def, file);
}
int GetPrivateProfileStringA(const char *section, const char *key, const char *def, char *out, int size, const char *file) {
    if (size <= 0) return 0;
    if (!ini_value(section, key, file, out, size)) snprintf(out, size, "%s", def ? def : "");
    return (int)strlen(out);
}

/* ---- devices ---- */
static const char *device_file(const char *name, char *path, size_t size) {
    const char *dir = getenv("INTERNAV_DEVICES");
    if (!dir || !*dir) return NULL;
    snprintf(path, size, "%s/%s", dir, name);
    return path;
}

static int read_text(const char *name, char *out, size_t size) {
    char path[1024];
    FILE *f;
    size_t n;
    if (!device_file(name, path, sizeof path) || !(f = fopen(path, "r"))) return -1;
    n = fread(out, 1, size - 1, f);
    out[n] = 0;
    fclose(f);
    while (n > 0 && (out[n - 1] == '\n' || out[n - 1] == '\r')) out[--n] = 0;
    return (int)n;
}

/* Writes text into a caller's buffer without going past the length it already has. */
static void answer(char *out, const char *text) {
    size_t room = out ? strlen(out) : 0, n = strlen(text);
    if (!out) return;
    if (n > room) n = room;
    memcpy(out, text, n);
    memset(out + n, ' ', room - n);
}

int SCardComand(int *handle, const char *cmd, int *cmdLen, const char *dataIn, int *dataInLen, char *dataOut, int *dataOutLen) {
    char memory[512], expected[64], path[1024];
    const char *dir = getenv("INTERNAV_DEVICES");
    int in_card = read_text("card", memory, sizeof memory) >= 0;
    if (!dir || !*dir) { answer(dataOut, "error\r\n"); return 1; }
    if (strcmp(cmd, "Card,Info") == 0) { answer(dataOut, in_card ? "active\r\n" : "ready\r\n"); return 0; }
    if (!in_card) return 2;
    if (strncmp(cmd, "Card,MemVerifyPin,", 18) == 0)
        return read_text("card.pin", expected, sizeof expected) < 0 || strcmp(expected, cmd + 18) == 0 ? 0 : 3;
    if (strncmp(cmd, "Card,MemRead,", 13) == 0) { answer(dataOut, memory); return 0; }
    if (strncmp(cmd, "Card,MemWrite,", 14) == 0) {
        FILE *f = fopen(device_file("card", path, sizeof path), "w");
        if (!f) return 4;
        fputs(dataIn ? dataIn : "", f);
        fclose(f);
        return 0;
    }
    if (strcmp(cmd, "Card,Serial") == 0) {
        if (read_text("card.serial", expected, sizeof expected) < 0) strcpy(expected, "00000000");
        strcat(expected, "\r\n");
        answer(dataOut, expected);
        return 0;
    }
    return 5;
}

short Inp32(short port) {
    char value[32];
    return read_text("lpt1", value, sizeof value) > 0 ? (short)atoi(value) : 127;
}
