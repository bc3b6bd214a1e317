/* Stand-in for the two INI-file functions of Windows' kernel32 that Config calls, which can't be
   had here. Built as libkernel32.so beside the plug-in, where Mono finds it for Lib "kernel32".
   A file holds "[section]" lines and "key=value" lines; names compare without case. */
#define _GNU_SOURCE
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static char *trim(char *s)
{
    char *end;
    while (isspace((unsigned char)*s))
        s++;
    end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1]))
        *--end = 0;
    return s;
}

/* Reads one line: follows the section it is in, and gives the value where the line is the key's
   entry in the section asked for, else NULL. Changes the line. */
static char *entry(char *line, const char *section, const char *key, int *in_section)
{
    char *t = trim(line), *end;
    if (*t == '[') {
        if ((end = strchr(t, ']')))
            *end = 0;
        *in_section = strcasecmp(trim(t + 1), section) == 0;
        return NULL;
    }
    if (!*in_section || !(end = strchr(t, '=')))
        return NULL;
    *end = 0;
    return strcasecmp(trim(t), key) == 0 ? trim(end + 1) : NULL;
}

/* Copies the key's value, else the default, into buf: at most size - 1 characters and a NUL.
   Returns the count of characters copied. */
int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *buf, int size, const char *file)
{
    char line[4096];
    const char *found = def ? def : "";
    int in_section = 0, n;
    FILE *in = fopen(file, "r");
    while (in && fgets(line, sizeof line, in)) {
        char *value = entry(line, section, key, &in_section);
        if (value) {
            found = value;
            break;
        }
    }
    if (size <= 0)
        n = 0;
    else if ((n = strlen(found)) > size - 1)
        n = size - 1;
    if (size > 0) {
        memmove(buf, found, n);
        buf[n] = 0;
    }
    if (in)
        fclose(in);
    return n;
}

/* Sets key=value in the section, adding the entry, and the section, where they are missing.
   Returns nonzero where the file was written. */
int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *file)
{
    char line[4096], copy[4096], *text = NULL;
    size_t length = 0;
    int in_section = 0, was_in, done = 0, ok;
    FILE *in = fopen(file, "r"), *out = open_memstream(&text, &length);
    while (in && fgets(line, sizeof line, in)) {
        strcpy(copy, line);
        was_in = in_section;
        if (entry(copy, section, key, &in_section) && !done) {
            fprintf(out, "%s=%s\n", key, value);
            done = 1;
            continue;
        }
        if (was_in && !in_section && !done) {
            fprintf(out, "%s=%s\n", key, value);
            done = 1;
        }
        fputs(line, out);
        if (!strchr(line, '\n'))
            fputc('\n', out);
    }
    if (in)
        fclose(in);
    if (!done) {
        if (!in_section)
            fprintf(out, "[%s]\n", section);
        fprintf(out, "%s=%s\n", key, value);
    }
    fclose(out);
    ok = (in = fopen(file, "w")) != NULL;
    if (ok)
        ok = fwrite(text, 1, length, in) == length && fclose(in) == 0;
    free(text);
    return ok;
}
