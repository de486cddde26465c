/* SafePay: a stand-in for the SafePay cash safe and its CCC.dll, which DISPOSITIVO_SafePay imports
 * (B041/B042 and the bill's cash payment in A012). Mono finds libCCC.so for "CCC.dll" beside
 * Retail.exe. It keeps the safe's cash by denomination in memory (cents: coins 1..200 before the
 * ';', notes 500..50000 after it, as CCC_GetCashCount answers), starting from $CCC_STANDIN_CASH
 * in that same "value:count,..." form or from a fill of its own. The cash the customer has put in
 * is the file $CCC_STANDIN_DEPOSIT (default ccc-deposit.txt beside the library), "value:count,...":
 * CCC_Deposit reports its total, SP_GetDeposit takes it into the safe (the file goes), SP_EndDeposit
 * hands back what was not taken. A dispense pays the amount asked (largest pieces first) or the
 * pieces listed, or fails with 1 when the safe cannot. Every call, with what it received and what
 * it answered, is appended to $CCC_STANDIN_LOG (default ccc.log beside the library). */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

#define TAGLI 15
#define MONETE 8
static const int valore[TAGLI] = { 1, 2, 5, 10, 20, 50, 100, 200, 500, 1000, 2000, 5000, 10000, 20000, 50000 };
static int cassa[TAGLI];
static int avviata;

/* the file named by the variable, or the name given beside this library */
static void percorso(char *dest, size_t n, const char *variabile, const char *nome)
{
    const char *v = getenv(variabile);
    Dl_info info;
    if (v && *v) { snprintf(dest, n, "%s", v); return; }
    if (dladdr((void *)percorso, &info) && info.dli_fname && strrchr(info.dli_fname, '/'))
        snprintf(dest, n, "%.*s/%s", (int)(strrchr(info.dli_fname, '/') - info.dli_fname), info.dli_fname, nome);
    else
        snprintf(dest, n, "%s", nome);
}

static void scrivi(const char *formato, ...)
{
    char nome[1024];
    va_list a;
    FILE *f;
    time_t t = time(NULL);
    char quando[32];
    percorso(nome, sizeof nome, "CCC_STANDIN_LOG", "ccc.log");
    if (!(f = fopen(nome, "a"))) return;
    strftime(quando, sizeof quando, "%Y-%m-%d %H:%M:%S", localtime(&t));
    fprintf(f, "%s ", quando);
    va_start(a, formato);
    vfprintf(f, formato, a);
    va_end(a);
    fputc('\n', f);
    fclose(f);
}

static int indice(int v)
{
    for (int i = 0; i < TAGLI; i++) if (valore[i] == v) return i;
    return -1;
}

/* "value:count,...;value:count" into counts by denomination; 0 when a value is no denomination */
static int leggi(const char *testo, int *conteggi)
{
    memset(conteggi, 0, sizeof(int) * TAGLI);
    while (testo && *testo) {
        int v, n, usati, i;
        if (sscanf(testo, "%d:%d%n", &v, &n, &usati) != 2) break;
        if ((i = indice(v)) < 0) return 0;
        conteggi[i] += n;
        testo += usati;
        while (*testo == ',' || *testo == ';' || *testo == ' ' || *testo == '\n' || *testo == '\r') testo++;
    }
    return 1;
}

static void componi(const int *conteggi, char *dest, size_t n)
{
    size_t l = 0;
    dest[0] = 0;
    for (int i = 0; i < TAGLI && l < n; i++)
        l += snprintf(dest + l, n - l, "%s%d:%d", i == 0 ? "" : (i == MONETE ? ";" : ","), valore[i], conteggi[i]);
}

static int totale(const int *conteggi)
{
    int t = 0;
    for (int i = 0; i < TAGLI; i++) t += valore[i] * conteggi[i];
    return t;
}

static void avvia(void)
{
    static const int riempimento[TAGLI] = { 50, 50, 50, 50, 50, 50, 50, 50, 20, 20, 10, 4, 0, 0, 0 };
    if (avviata) return;
    avviata = 1;
    if (!getenv("CCC_STANDIN_CASH") || !leggi(getenv("CCC_STANDIN_CASH"), cassa))
        memcpy(cassa, riempimento, sizeof cassa);
}

/* the cash put in and not yet taken; 0 when there is none */
static int deposito(int *conteggi)
{
    char nome[1024], testo[4096];
    FILE *f;
    size_t n;
    percorso(nome, sizeof nome, "CCC_STANDIN_DEPOSIT", "ccc-deposit.txt");
    memset(conteggi, 0, sizeof(int) * TAGLI);
    if (!(f = fopen(nome, "r"))) return 0;
    n = fread(testo, 1, sizeof testo - 1, f);
    testo[n] = 0;
    fclose(f);
    return leggi(testo, conteggi) ? totale(conteggi) : 0;
}

static void togli_deposito(void)
{
    char nome[1024];
    percorso(nome, sizeof nome, "CCC_STANDIN_DEPOSIT", "ccc-deposit.txt");
    remove(nome);
}

int CCC_ProtocolSelect(char *connection) { scrivi("CCC_ProtocolSelect %s -> 0", connection); return 0; }
int CCC_ProtocolStartV(int16_t major, int16_t minor) { avvia(); scrivi("CCC_ProtocolStartV %d.%d -> 0x%X", major, minor, (major << 8) | minor); return (major << 8) | minor; }
int CCC_ProtocolStop(void) { scrivi("CCC_ProtocolStop -> 0"); return 0; }
void CCC_LoggingStart(uint8_t level, char *logfile) { scrivi("CCC_LoggingStart %d %s", level, logfile); }
void CCC_LoggingStop(void) { scrivi("CCC_LoggingStop"); }
int CCC_LogIn(char *operatore, char *quando) { scrivi("CCC_LogIn %s %s -> 0", operatore, quando); return 0; }
int CCC_LogOut(void) { scrivi("CCC_LogOut -> 0"); return 0; }
int CCC_Check(void) { scrivi("CCC_Check -> 0"); return 0; }
int CCC_OpenCover(uint8_t cover) { scrivi("CCC_OpenCover %d -> 0", cover); return 0; }
int CCC_NoteTransfer(uint8_t cassetto, int16_t modo) { scrivi("CCC_NoteTransfer %d %d -> 0", cassetto, modo); return 0; }
int CCC_SetCassetteState(uint8_t cassetto, uint8_t stato) { scrivi("CCC_SetCassetteState %d %d -> 0", cassetto, stato); return 0; }

int CCC_Message(char *buf) { buf[0] = 0; scrivi("CCC_Message -> 0 \"\""); return 0; }
int CCC_Status(int32_t *s) { *s = 0; scrivi("CCC_Status -> 0 0"); return 0; }
int CCC_FullStatus(int32_t *s) { *s = 0; scrivi("CCC_FullStatus -> 0 0"); return 0; }
int CCC_EmptyStatus(int32_t *s) { *s = 0; scrivi("CCC_EmptyStatus -> 0 0"); return 0; }

int CCC_GetCurrencyInfo(char *supportate, char *accettate)
{
    strcpy(supportate, "EUR");
    strcpy(accettate, "EUR");
    scrivi("CCC_GetCurrencyInfo -> 0 EUR EUR");
    return 0;
}

int CCC_GetCurrencyUnitInfo(char *iso, char *supportate, char *accettate)
{
    char tagli[256];
    size_t l = 0;
    for (int i = 0; i < TAGLI; i++) l += snprintf(tagli + l, sizeof tagli - l, "%s%d", i ? "," : "", valore[i]);
    strcpy(iso, "EUR");
    strcpy(supportate, tagli);
    strcpy(accettate, tagli);
    scrivi("CCC_GetCurrencyUnitInfo -> 0 EUR %s", tagli);
    return 0;
}

int CCC_GetCashCount(char *iso, char *conteggio)
{
    char testo[512];
    avvia();
    componi(cassa, testo, sizeof testo);
    strcpy(iso, "EUR");
    strcpy(conteggio, testo);
    scrivi("CCC_GetCashCount -> 0 EUR %s (%d)", testo, totale(cassa));
    return 0;
}

int CCC_Deposit(int32_t *importo)
{
    int conteggi[TAGLI];
    *importo = deposito(conteggi);
    scrivi("CCC_Deposit -> 0 %d", *importo);
    return 0;
}

int SP_BeginDeposit(char *iso) { scrivi("SP_BeginDeposit %s -> 0", iso); return 0; }

int SP_GetDeposit(int32_t *importo, uint8_t tipo, char *conteggio, char *iso)
{
    int conteggi[TAGLI];
    char testo[512];
    avvia();
    *importo = deposito(conteggi);
    for (int i = 0; i < TAGLI; i++) cassa[i] += conteggi[i];
    togli_deposito();
    componi(conteggi, testo, sizeof testo);
    strcpy(conteggio, testo);
    scrivi("SP_GetDeposit type %d %s -> 0 %d taken: %s", tipo, iso, *importo, testo);
    return 0;
}

int SP_EndDeposit(void)
{
    int conteggi[TAGLI];
    int reso = deposito(conteggi);
    togli_deposito();
    scrivi("SP_EndDeposit -> 0 (%d given back)", reso);
    return 0;
}

/* the pieces for the amount (largest first) or the pieces listed; 1 when the safe has not got them */
static int eroga(const char *funzione, int32_t *importo, uint8_t tipo, char *conteggio, char *iso, uint8_t modo, int davvero)
{
    int pezzi[TAGLI], resto = *importo;
    char richiesta[512], testo[512];
    avvia();
    snprintf(richiesta, sizeof richiesta, "%s", conteggio);
    if (richiesta[0]) {
        if (!leggi(richiesta, pezzi)) { scrivi("%s type %d mode %d %s -> 1 (not a denomination)", funzione, tipo, modo, richiesta); return 1; }
        for (int i = 0; i < TAGLI; i++) if (pezzi[i] > cassa[i]) { scrivi("%s type %d mode %d %s -> 1 (not in the safe)", funzione, tipo, modo, richiesta); return 1; }
    } else {
        for (int i = TAGLI - 1; i >= 0; i--) {
            pezzi[i] = resto / valore[i] < cassa[i] ? resto / valore[i] : cassa[i];
            resto -= pezzi[i] * valore[i];
        }
        if (resto != 0 || *importo < 0) { scrivi("%s %d type %d mode %d -> 1 (the safe cannot pay it)", funzione, *importo, tipo, modo); return 1; }
    }
    componi(pezzi, testo, sizeof testo);
    if (davvero) for (int i = 0; i < TAGLI; i++) cassa[i] -= pezzi[i];
    if (!richiesta[0]) strcpy(conteggio, testo);
    *importo = totale(pezzi);
    strcpy(iso, "EUR");
    scrivi("%s type %d mode %d %s -> 0 %d paid: %s", funzione, tipo, modo, richiesta[0] ? richiesta : "(amount)", *importo, testo);
    return 0;
}

int CCC_SimulateDispense(int32_t *importo, uint8_t tipo, char *conteggio, char *iso, uint8_t modo) { return eroga("CCC_SimulateDispense", importo, tipo, conteggio, iso, modo, 0); }
int CCC_Dispense(int32_t *importo, uint8_t tipo, char *conteggio, char *iso, uint8_t modo) { return eroga("CCC_Dispense", importo, tipo, conteggio, iso, modo, 1); }
