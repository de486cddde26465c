/* KubeF: a stand-in for the Custom KUBE F fiscal printer and its CeFdll.dll, which FIS_KUBEF imports
 * (the receipt, invoice and reports that Plancia prints on a "CUSTOM KUBE F" workstation printer).
 * Mono finds libCeFdll.so for "CeFdll.dll" beside Retail.exe. A link is opened on a serial port
 * (VbCEFOpen) or a network host (VbCEFOpenEth, the command text as an ANSI BSTR); each command
 * written on it (VbCEFWrite) is taken and answered 0, a command on a link not opened is refused
 * with 1. The printer counts its receipts: "3011" (end of receipt) adds one, "1004" (ask the
 * receipt number) queues the reply "0" and the number in four digits for VbCEFRead, which fills a
 * one-dimensional byte SAFEARRAY. Every call, with what it received and what it answered, is
 * appended to $CEF_STANDIN_LOG (default cefdll.log beside the library). */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

/* the SAFEARRAY of one dimension that VbCEFRead fills */
typedef struct { uint16_t cDims, fFeatures; uint32_t cbElements, cLocks; void *pvData; uint32_t cElements; int32_t lLbound; } SAFEARRAY1;

static int aperto, scontrini;
static char risposta[64];

static void scrivi(const char *formato, ...)
{
    char nome[1024];
    const char *v = getenv("CEF_STANDIN_LOG");
    Dl_info info;
    va_list a;
    FILE *f;
    time_t t = time(NULL);
    char quando[32];
    if (v && *v) snprintf(nome, sizeof nome, "%s", v);
    else if (dladdr((void *)scrivi, &info) && info.dli_fname && strrchr(info.dli_fname, '/'))
        snprintf(nome, sizeof nome, "%.*s/cefdll.log", (int)(strrchr(info.dli_fname, '/') - info.dli_fname), info.dli_fname);
    else snprintf(nome, sizeof nome, "cefdll.log");
    if (!(f = fopen(nome, "a"))) return;
    strftime(quando, sizeof quando, "%Y-%m-%d %H:%M:%S", localtime(&t));
    fprintf(f, "%s ", quando);
    va_start(a, formato);
    vfprintf(f, formato, a);
    va_end(a);
    fputc('\n', f);
    fclose(f);
}

int VbCEFOpen(int com, int baud, uint8_t parita, uint8_t dati, uint8_t stop, uint8_t flusso, int *errore)
{
    aperto = 1;
    *errore = 0;
    scrivi("VbCEFOpen COM%d %d parity %d data %d stop %d flow %d -> 0", com, baud, parita, dati, stop, flusso);
    return 0;
}

int VbCEFOpenEth(char **ip, int porta, int *errore)
{
    aperto = 1;
    *errore = 0;
    scrivi("VbCEFOpenEth %s:%d -> 0", ip && *ip ? *ip : "", porta);
    return 0;
}

int VbCEFWrite(char **comando, int *errore)
{
    const char *c = comando && *comando ? *comando : "";
    *errore = 0;
    if (!aperto) { scrivi("VbCEFWrite %s -> 1 (link not open)", c); return 1; }
    if (strcmp(c, "3011") == 0) scontrini++;
    if (strcmp(c, "1004") == 0) snprintf(risposta, sizeof risposta, "0%04d", scontrini % 10000);
    scrivi("VbCEFWrite %s -> 0", c);
    return 0;
}

int VbCEFRead(SAFEARRAY1 **dati, int *letti, int *errore)
{
    SAFEARRAY1 *a = dati ? *dati : NULL;
    size_t n = strlen(risposta);
    *errore = 0;
    *letti = 0;
    if (!aperto) { scrivi("VbCEFRead -> 1 (link not open)"); return 1; }
    if (a && a->cDims == 1 && a->cbElements == 1 && a->pvData && a->cElements >= n) {
        memcpy(a->pvData, risposta, n);
        *letti = (int)n;
    }
    scrivi("VbCEFRead -> 0 \"%s\" (%d bytes into the caller's array)", risposta, *letti);
    risposta[0] = 0;
    return 0;
}

int VbCEFClose(int *errore)
{
    *errore = 0;
    scrivi("VbCEFClose -> 0%s", aperto ? "" : " (was not open)");
    aperto = 0;
    return 0;
}
