/*
 * Stand-in for the VZones chat client's library vzdapi.dll, which is a Windows DLL of a
 * host program that cannot be had here. It is not the chat client: the chat room is a plain
 * text file, one chat line per line, whose path VZDAPI_CHAT sets (default vzchat.txt in the
 * working folder). The host avatar's name comes from VZDAPI_NAME (default Host). Other
 * avatars' lines are what a person or a test appends to that file, for example
 *   ESP from Avie1: RLC:10:AABLGI
 *   <system>: You've received 50 tokens from Avie1.
 * Built as libvzdapi.so beside RouletteHost.exe, where Mono finds it for "vzdapi.dll".
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

static const char *chat_path(void)
{
    const char *p = getenv("VZDAPI_CHAT");
    return (p && *p) ? p : "vzchat.txt";
}

/* Appends a line of its own, after a line feed where the file's last line has none. */
static int append_line(const char *prefix, const char *name, const char *txt)
{
    FILE *f = fopen(chat_path(), "a+");
    int last = '\n';
    if (!f)
        return 0;
    if (fseek(f, -1, SEEK_END) == 0)
        last = fgetc(f);
    fseek(f, 0, SEEK_END);
    fprintf(f, "%s%s%s: %s\n", last == '\n' ? "" : "\n", prefix, name, txt ? txt : "");
    fclose(f);
    return 1;
}

int DapiStart(char *app_name)
{
    (void)app_name;
    return 1;
}

int DapiStop(void)
{
    return 1;
}

/* The chat client is "running" while the chat file exists. */
int DapiIsVZThere(void)
{
    FILE *f = fopen(chat_path(), "r");
    if (!f)
        return 0;
    fclose(f);
    return 1;
}

/* Speaks a line in the room as the host avatar: "NAME: txt". */
int DapiSpeak(char *txt, int timeout)
{
    const char *name = getenv("VZDAPI_NAME");
    (void)timeout;
    return append_line("", (name && *name) ? name : "Host", txt);
}

/* Sends a private line to one avatar: "ESP to avatar: txt". */
int DapiESP(char *avatar, char *txt, int timeout)
{
    (void)timeout;
    return append_line("ESP to ", avatar ? avatar : "", txt);
}

/*
 * Returns the room's text with a line feed before every line, at most length characters from
 * its end; the last line ends with one only where the chat file's does. The caller's runtime
 * frees the result, so it comes from malloc.
 */
char *DapiGetText(char *buffer, int length, int timeout)
{
    FILE *f = fopen(chat_path(), "rb");
    size_t cap = 4096, n = 0;
    char *text = malloc(cap), *out;
    int c;
    (void)buffer;
    (void)timeout;
    if (!text)
        return NULL;
    text[n++] = '\n';
    if (f) {
        while ((c = fgetc(f)) != EOF) {
            if (c == '\r')
                continue;
            if (n + 2 >= cap) {
                char *grown = realloc(text, cap *= 2);
                if (!grown) {
                    free(text);
                    fclose(f);
                    return NULL;
                }
                text = grown;
            }
            text[n++] = (char)c;
        }
        fclose(f);
    }
    text[n] = '\0';
    if (length < 0)
        length = 0;
    if (n <= (size_t)length)
        return text;
    out = malloc((size_t)length + 1);
    if (out)
        memcpy(out, text + n - length, (size_t)length + 1);
    free(text);
    return out;
}
