/* Stand-in for the Windows kernel32 functions that the program declares and calls: Sleep
   (src/Flag.vb) and WritePrivateProfileString (src/Form1.vb, through writeINI). Built as
   libkernel32.so, which Mono loads for `Declare ... Lib "kernel32"`; with `Declare Auto` it looks
   up the plain name and passes strings as UTF-8. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <time.h>

void Sleep(int milliseconds)
{
    struct timespec t = { milliseconds / 1000, (milliseconds % 1000) * 1000000L };
    nanosleep(&t, NULL);
}

/* Does this line, with leading blanks skipped, set `key` (case does not count)? */
static int sets_key(const char *line, const char *key)
{
    size_t n = strlen(key);
    if (strncasecmp(line, key, n) != 0) return 0;
    line += n;
    while (*line == ' ' || *line == '\t') line++;
    return *line == '=';
}

/* Is this line the header of `section` (case does not count)? */
static int heads_section(const char *line, const char *section)
{
    size_t n = strlen(section);
    return line[0] == '[' && strncasecmp(line + 1, section, n) == 0 && line[n + 1] == ']';
}

/* Sets key=value in [section] of an INI file: creates the file, adds the section at the end when
   it is missing, replaces the key in that section or adds it as the section's last line. Windows
   separators (\) in the path are separators here too. Returns non-zero on success and zero when
   the file can't be written. */
int WritePrivateProfileString(const char *section, const char *key, const char *value, const char *file)
{
    char *path = strdup(file), line[4096], *text = NULL;
    size_t length = 0;
    int inside = 0, done = 0, ok;
    for (char *p = path; *p; p++) if (*p == '\\') *p = '/';

    FILE *out = open_memstream(&text, &length), *in = fopen(path, "r");
    if (in) {
        while (fgets(line, sizeof line, in)) {
            const char *s = line + strspn(line, " \t");
            if (*s == '[') {
                if (inside && !done) { fprintf(out, "%s=%s\r\n", key, value); done = 1; }
                inside = heads_section(s, section);
            } else if (inside && !done && sets_key(s, key)) {
                fprintf(out, "%s=%s\r\n", key, value);
                done = 1;
                continue;
            }
            fputs(line, out);
        }
        fclose(in);
    }
    if (!done) {
        if (!inside) fprintf(out, "[%s]\r\n", section);
        fprintf(out, "%s=%s\r\n", key, value);
    }
    fclose(out);

    in = fopen(path, "w");
    ok = in != NULL && fwrite(text, 1, length, in) == length;
    if (in != NULL && fclose(in) != 0) ok = 0;
    free(text);
    free(path);
    return ok;
}
