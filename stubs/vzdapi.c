/*
 * Stand-in for vzdapi.dll, the chat client's automation DLL. The chat client is a host program
 * that cannot be had here, so its chat window is a plain text file:
 *   DAPI_CHAT    path of the chat file (default chat.txt in the current folder);
 *                the client counts as running while this file exists
 *   DAPI_AVATAR  the host's avatar name (default Host)
 * What the host says is appended as "<avatar>: <text>", a whisper to a player as
 * "ESP to <player>: <text>"; a player's whisper is a line "ESP from <player>: <text>" that a
 * person or a test appends. Only the functions the program calls are here. Built with gcc into
 * libvzdapi.so, which Mono loads for "vzdapi.dll".
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

static const char *setting(const char *name, const char *fallback)
{
    const char *value = getenv(name);
    return (value && *value) ? value : fallback;
}

static const char *chat_file(void)
{
    return setting("DAPI_CHAT", "chat.txt");
}

int DapiIsVZThere(void)
{
    return access(chat_file(), F_OK) == 0;
}

int DapiStart(char **app_name)
{
    (void)app_name;
    return DapiIsVZThere();
}

int DapiStop(void)
{
    return 0;
}

static int append_line(const char *before, const char *name, const char *text)
{
    FILE *chat;
    if (!DapiIsVZThere() || !(chat = fopen(chat_file(), "a")))
        return 0;
    fprintf(chat, "%s%s: %s\n", before, name ? name : "", text ? text : "");
    fclose(chat);
    return 1;
}

int DapiSpeak(char **text, int timeout)
{
    (void)timeout;
    return append_line("", setting("DAPI_AVATAR", "Host"), *text);
}

int DapiESP(char **avatar, char **text, int timeout)
{
    (void)timeout;
    return append_line("ESP to ", *avatar, *text);
}

/* The chat text, at most length characters (the last ones), in memory the caller frees. */
char *DapiGetText(char **buffer, int length, int timeout)
{
    FILE *chat = fopen(chat_file(), "rb");
    long size = 0, start = 0;
    char *text;
    (void)buffer;
    (void)timeout;
    if (chat && fseek(chat, 0, SEEK_END) == 0)
        size = ftell(chat);
    if (length >= 0 && size > length)
        start = size - length;
    text = malloc(size - start + 1);
    if (!text) {
        if (chat)
            fclose(chat);
        return NULL;
    }
    if (chat) {
        fseek(chat, start, SEEK_SET);
        size = start + (long)fread(text, 1, size - start, chat);
        fclose(chat);
    }
    text[size - start] = '\0';
    return text;
}
