/*
 * Stand-in for Windows's kernel32, built as libkernel32.so: Mono loads it for the
 * Declare ... Lib "kernel32" in clsMultiString. It holds the one function that the code
 * calls, GetPrivateProfileStringA, which reads a value from an INI file. A file name
 * without a folder is looked for in the Windows directory, here the folder that the
 * WINDIR environment variable names.
 */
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
        *--end = '\0';
    return s;
}

static int copy_out(const char *value, char *buffer, int size)
{
    int length = (int)strlen(value);
    if (size <= 0)
        return 0;
    if (length > size - 1)
        length = size - 1;
    memcpy(buffer, value, length);
    buffer[length] = '\0';
    return length;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *fallback,
                             char *buffer, int size, const char *fileName)
{
    char path[4096], line[4096];
    const char *windir = getenv("WINDIR");
    int inSection = 0;
    FILE *file;

    if (strpbrk(fileName, "/\\") == NULL && windir != NULL)
        snprintf(path, sizeof path, "%s/%s", windir, fileName);
    else
        snprintf(path, sizeof path, "%s", fileName);

    file = fopen(path, "r");
    if (file != NULL) {
        while (fgets(line, sizeof line, file) != NULL) {
            char *text = trim(line), *equals;
            if (*text == '[') {
                char *close = strchr(text, ']');
                if (close != NULL)
                    *close = '\0';
                inSection = strcasecmp(trim(text + 1), section) == 0;
            } else if (inSection && (equals = strchr(text, '=')) != NULL) {
                *equals = '\0';
                if (strcasecmp(trim(text), key) == 0) {
                    fclose(file);
                    return copy_out(trim(equals + 1), buffer, size);
                }
            }
        }
        fclose(file);
    }
    return copy_out(fallback != NULL ? fallback : "", buffer, size);
}
