/* Stand-in for Unlha32.dll (the Windows LHA archive library) on Linux, for LhaExtractor in
 * VisualBasicHelpers: UnlhaGetVersion, UnlhaGetRunning, UnlhaCheckArchive and Unlha with the command
 * "x archive folder\ file" (file may be a wildcard such as *). The archive work is done by
 * Debian's liblhasa. Built as libunlha32.so, the name Mono probes beside the assembly for
 * DllImport "unlha32". Windows backslashes in paths are turned into '/'. */
#include <fnmatch.h>
#include <stdio.h>
#include <string.h>
#include <sys/stat.h>
#include <liblhasa-1.0/lhasa.h>

unsigned short UnlhaGetVersion(void) { return 100; }

int UnlhaGetRunning(void) { return 0; }

/* Copies a Windows path, turning its backslashes into '/'. */
static void unix_path(char *to, const char *from, size_t size)
{
    snprintf(to, size, "%s", from);
    for (char *p = to; *p; p++)
        if (*p == '\\') *p = '/';
}

/* Nonzero when the file holds at least one LHA header. */
int UnlhaCheckArchive(const char *file, int mode)
{
    char path[4096];
    (void)mode;
    unix_path(path, file, sizeof path);
    LHAInputStream *in = lha_input_stream_from(path);
    if (!in) return 0;
    LHAReader *reader = lha_reader_new(in);
    int ok = lha_reader_next_file(reader) != NULL;
    lha_reader_free(reader);
    lha_input_stream_free(in);
    return ok;
}

/* Creates every folder on the way to (and including) dir, like mkdir -p. */
static void make_dirs(char *dir)
{
    for (char *p = dir + 1; *p; p++)
        if (*p == '/') { *p = 0; mkdir(dir, 0777); *p = '/'; }
    mkdir(dir, 0777);
}

/* Splits the command line into at most max words; "..." groups a word holding spaces. */
static int split(const char *line, char words[][4096], int max)
{
    int n = 0;
    while (*line && n < max) {
        while (*line == ' ') line++;
        if (!*line) break;
        size_t len = 0;
        int quoted = 0;
        for (; *line && (quoted || *line != ' '); line++)
            if (*line == '"') quoted = !quoted;
            else if (len < 4095) words[n][len++] = *line == '\\' ? '/' : *line;
        words[n++][len] = 0;
    }
    return n;
}

/* Runs "x archive folder\ file": extracts the entries matching file into folder, keeping their
 * stored paths. Returns 0 on success, nonzero when the command, archive or extraction fails or
 * nothing matches. hwnd, output and size are not used. */
int Unlha(int hwnd, const char *cmdline, char *output, int size)
{
    char words[4][4096], target[8192];
    (void)hwnd; (void)output; (void)size;
    if (split(cmdline, words, 4) != 4 || strcmp(words[0], "x") != 0) return 1;
    LHAInputStream *in = lha_input_stream_from(words[1]);
    if (!in) return 2;
    LHAReader *reader = lha_reader_new(in);
    int found = 0, failed = 0;
    LHAFileHeader *h;
    while ((h = lha_reader_next_file(reader)) != NULL) {
        const char *dir = h->path ? h->path : "";
        snprintf(target, sizeof target, "%s%s", dir, h->filename ? h->filename : "");
        if (fnmatch(words[3], target, 0) != 0) continue;
        found = 1;
        snprintf(target, sizeof target, "%s%s", words[2], dir);
        make_dirs(target);
        if (!h->filename) continue;
        strncat(target, h->filename, sizeof target - strlen(target) - 1);
        if (!lha_reader_extract(reader, target, NULL, NULL)) failed = 1;
    }
    lha_reader_free(reader);
    lha_input_stream_free(in);
    return failed ? 3 : found ? 0 : 4;
}
