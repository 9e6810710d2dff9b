/*
 * Stand-in for kernel32's profile functions on Linux, where kernel32 does not exist. It exports
 * the two entry points that PrireBex's Declares name, GetPrivateProfileStringW and
 * WritePrivateProfileStringW, and reads and writes a plain INI file ([section], key=value;
 * names matched without regard to case). Mono hands every string of these Declares over as a
 * UTF-8 char* and copies what is written into lpReturnedString back into the caller's string.
 * Built into libkernel32.so beside PrireBex.exe by src/PrireBex.vbproj.
 */
#define _GNU_SOURCE
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

/* The program names its file with a Windows separator: "folder\RCLangSet.ini". */
static char *unix_path(const char *path)
{
    char *copy = strdup(path), *c;
    for (c = copy; *c; c++)
        if (*c == '\\')
            *c = '/';
    return copy;
}

static char *trim(char *s)
{
    char *end;
    while (isspace((unsigned char)*s))
        s++;
    end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1]))
        *--end = '\0';
    return s;
}

/* Splits a line in place: 1 for "[name]" (name in *name), 2 for "key=value", 0 for anything else. */
static int parse(char *line, char **name, char **value)
{
    char *s = trim(line), *p;
    if (*s == '[' && (p = strchr(s, ']')) != NULL) {
        *p = '\0';
        *name = trim(s + 1);
        return 1;
    }
    if ((p = strchr(s, '=')) != NULL) {
        *p = '\0';
        *name = trim(s);
        *value = trim(p + 1);
        return 2;
    }
    return 0;
}

int GetPrivateProfileStringW(const char *lpApplicationName, const char *lpKeyName, const char *lpDefault,
                             char *lpReturnedString, int nSize, const char *lpFileName)
{
    char *path = unix_path(lpFileName), *line = NULL, *name, *value, *found = NULL;
    const char *result;
    size_t capacity = 0;
    int inSection = 0, count;
    FILE *file = fopen(path, "r");

    while (file != NULL && found == NULL && getline(&line, &capacity, file) != -1) {
        int kind = parse(line, &name, &value);
        if (kind == 1)
            inSection = strcasecmp(name, lpApplicationName) == 0;
        else if (kind == 2 && inSection && strcasecmp(name, lpKeyName) == 0)
            found = strdup(value);
    }
    if (file != NULL)
        fclose(file);

    result = found != NULL ? found : (lpDefault != NULL ? lpDefault : "");
    count = (int)strlen(result);
    if (count > nSize - 1)
        count = nSize - 1;
    memcpy(lpReturnedString, result, count);
    lpReturnedString[count] = '\0';

    free(found);
    free(line);
    free(path);
    return count;
}

int WritePrivateProfileStringW(const char *lpApplicationName, const char *lpKeyName, const char *lpString,
                               const char *lpFileName)
{
    char *path = unix_path(lpFileName), *line = NULL, *copy, *name, *value, *text = NULL;
    size_t capacity = 0, length = 0;
    int inSection = 0, sectionSeen = 0, written = 0, ok;
    FILE *file = fopen(path, "r"), *out = open_memstream(&text, &length);

    while (file != NULL && getline(&line, &capacity, file) != -1) {
        copy = strdup(line);
        int kind = parse(copy, &name, &value), replace = 0;
        if (kind == 1) {
            /* Leaving the section without the key: add it at the section's end. */
            if (inSection && !written) {
                fprintf(out, "%s=%s\n", lpKeyName, lpString);
                written = 1;
            }
            inSection = strcasecmp(name, lpApplicationName) == 0;
            sectionSeen |= inSection;
        } else if (kind == 2 && inSection && !written && strcasecmp(name, lpKeyName) == 0) {
            fprintf(out, "%s=%s\n", lpKeyName, lpString);
            written = replace = 1;
        }
        free(copy);
        if (!replace) {
            fputs(line, out);
            if (line[strlen(line) - 1] != '\n')
                fputc('\n', out);
        }
    }
    if (file != NULL)
        fclose(file);
    if (!written) {
        if (!sectionSeen)
            fprintf(out, "[%s]\n", lpApplicationName);
        fprintf(out, "%s=%s\n", lpKeyName, lpString);
    }
    fclose(out);

    file = fopen(path, "w");
    ok = file != NULL && fwrite(text, 1, length, file) == length;
    if (file != NULL)
        ok = fclose(file) == 0 && ok;

    free(text);
    free(line);
    free(path);
    return ok;
}
