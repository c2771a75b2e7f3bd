/* Stand-in for the printers: a small libcups.so.2 with only the calls that Mono's
 * System.Drawing makes (PrintingServicesUnix). It has two printers, "Impressora" (the default)
 * and "CutePDF Writer". A job arrives as the PostScript file that libgdiplus wrote;
 * cupsPrintFile turns it into a PDF with Ghostscript's ps2pdf, in $PRINT_OUT, named after the
 * job's title (Mono 6.8 hands on none, so then after the printer). The structures follow the
 * layouts that System.Drawing marshals. */
#define _GNU_SOURCE
#include <errno.h>
#include <limits.h>
#include <spawn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <sys/wait.h>
#include <unistd.h>

extern char **environ;

typedef struct { char *name; char *value; } cups_option_t;
typedef struct { char *name; char *instance; int is_default; int num_options; cups_option_t *options; } cups_dest_t;
typedef struct { char marked; char choice[41]; char text[81]; char *code; void *option; } ppd_choice_t;
typedef struct {
    char conflicted; char keyword[41]; char defchoice[41]; char text[81];
    int ui; int section; float order; int num_choices; ppd_choice_t *choices;
} ppd_option_t;
typedef struct { int marked; char name[42]; float width, length, left, bottom, right, top; } ppd_size_t;
typedef struct {
    int language_level, color_device, variable_sizes, accurate_screens, contone_only, landscape,
        model_number, manual_copies, throughput, colorspace;
    void *patches; int num_emulations; void *emulations;
    char *jcl_begin, *jcl_ps, *jcl_end, *lang_encoding, *lang_version, *modelname, *ttrasterizer,
         *manufacturer, *product, *nickname, *shortnickname;
    int num_groups; void *groups; int num_sizes; ppd_size_t *sizes;
} ppd_file_t;

static char default_printer[] = "Impressora";
static char *printers[] = { default_printer, "CutePDF Writer" };

/* Paper: A4 and Letter, in points. */
static ppd_size_t sizes[] = {
    { 1, "A4", 595, 842, 18, 18, 577, 824 },
    { 0, "Letter", 612, 792, 18, 18, 594, 774 },
};
static ppd_choice_t page_choices[] = { { 1, "A4", "A4" }, { 0, "Letter", "Carta" } };
static ppd_option_t page_size = { 0, "PageSize", "A4", "Tamanho do papel", 0, 0, 10, 2, page_choices };
static ppd_file_t ppd = { 3, 1, 0, 0, 0, -90, 0, 0, 1, 0 };

int cupsGetDests(cups_dest_t **dests)
{
    int n = sizeof printers / sizeof *printers;
    *dests = calloc(n, sizeof **dests);
    for (int i = 0; i < n; i++) {
        (*dests)[i].name = strdup(printers[i]);
        (*dests)[i].is_default = i == 0;
    }
    return n;
}

void cupsFreeDests(int num_dests, cups_dest_t *dests)
{
    for (int i = 0; i < num_dests; i++)
        free(dests[i].name);
    free(dests);
}

const char *cupsGetDefault(void)
{
    return default_printer;
}

int cupsTempFd(char *filename, int len)
{
    const char *tmp = getenv("TMPDIR");
    snprintf(filename, len, "%s/cups-stand-in-XXXXXX", tmp && *tmp ? tmp : "/tmp");
    return mkstemp(filename);
}

/* The printer's description: no file behind it, the same one for both printers. */
const char *cupsGetPPD(const char *printer)
{
    (void)printer;
    return "stand-in.ppd";
}

ppd_file_t *ppdOpenFile(const char *filename)
{
    (void)filename;
    ppd.num_sizes = sizeof sizes / sizeof *sizes;
    ppd.sizes = sizes;
    return &ppd;
}

ppd_option_t *ppdFindOption(ppd_file_t *file, const char *keyword)
{
    (void)file;
    return keyword && strcmp(keyword, "PageSize") == 0 ? &page_size : NULL;
}

void ppdClose(ppd_file_t *file)
{
    (void)file;
}

/* Parses "name=value name2=value2" into options, as CUPS does for the job's options. */
int cupsParseOptions(const char *arg, int num_options, cups_option_t **options)
{
    char *copy, *tok, *save;
    if (!arg)
        return num_options;
    copy = strdup(arg);
    for (tok = strtok_r(copy, " \t", &save); tok; tok = strtok_r(NULL, " \t", &save)) {
        char *eq = strchr(tok, '=');
        *options = realloc(*options, (num_options + 1) * sizeof **options);
        if (eq)
            *eq = 0;
        (*options)[num_options].name = strdup(tok);
        (*options)[num_options].value = strdup(eq ? eq + 1 : "true");
        num_options++;
    }
    free(copy);
    return num_options;
}

void cupsFreeOptions(int num_options, cups_option_t *options)
{
    for (int i = 0; i < num_options; i++) {
        free(options[i].name);
        free(options[i].value);
    }
    free(options);
}

/* Turns the job's PostScript into $PRINT_OUT/<title>.pdf (then <title>-2.pdf, ...). */
int cupsPrintFile(const char *printer, const char *filename, const char *title, int num_options, cups_option_t *options)
{
    static int job;
    char out[PATH_MAX], name[NAME_MAX];
    const char *dir = getenv("PRINT_OUT");
    struct stat st;
    pid_t pid;
    int status, i, n;
    (void)num_options; (void)options;
    if (!dir || !*dir)
        dir = "/tmp";
    mkdir(dir, 0777);
    snprintf(name, sizeof name - 8, "%s", title && *title ? title : printer);
    for (i = 0; name[i]; i++)
        if (name[i] == '/' || name[i] == '\\')
            name[i] = '_';
    snprintf(out, sizeof out, "%s/%s.pdf", dir, name);
    for (n = 2; stat(out, &st) == 0; n++)
        snprintf(out, sizeof out, "%s/%s-%d.pdf", dir, name, n);
    char *argv[] = { "ps2pdf", (char *)filename, out, NULL };
    if (posix_spawnp(&pid, "ps2pdf", NULL, NULL, argv, environ) != 0)
        return 0;
    if (waitpid(pid, &status, 0) < 0 || !WIFEXITED(status) || WEXITSTATUS(status) != 0)
        return 0;
    return ++job;
}
