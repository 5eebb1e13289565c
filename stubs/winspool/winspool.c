/*
 * Stand-in for the Windows winspool.drv (stubs/winspool): SetDefaultPrinter, the one call the
 * program makes (TaxPrint), makes the named CUPS printer the user's default, as `lpoptions -d`
 * does, so the print classes' `lp` and Mono's PrintDocument print to it. build.sh builds it into
 * libwinspool.so beside the program, whose config maps it for Mono:
 * <dllmap dll="winspool.drv" target="libwinspool.so"/>.
 * The few libcups types and calls are declared here (libcups2, without its headers).
 */
#include <string.h>

typedef struct { char *name; char *value; } cups_option_t;
typedef struct { char *name; char *instance; int is_default; int num_options; cups_option_t *options; } cups_dest_t;

extern int cupsGetDests(cups_dest_t **dests);
extern int cupsSetDests2(void *http, int num_dests, cups_dest_t *dests); /* 0 when saved, -1 on error */
extern void cupsFreeDests(int num_dests, cups_dest_t *dests);

/* Returns 1 when the printer exists and is now the default, else 0 (as the Windows call). */
int SetDefaultPrinter(const char *printer)
{
    cups_dest_t *dests = NULL;
    int count = cupsGetDests(&dests), found = 0, i;
    if (printer == NULL || *printer == '\0') {
        cupsFreeDests(count, dests);
        return 0;
    }
    for (i = 0; i < count; i++) {
        int match = dests[i].instance == NULL && strcmp(dests[i].name, printer) == 0;
        dests[i].is_default = match;
        found |= match;
    }
    if (found)
        found = cupsSetDests2(NULL, count, dests) == 0;
    cupsFreeDests(count, dests);
    return found;
}
