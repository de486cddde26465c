/* WinSCard: a stand-in for the HID contactless reader that DISPOSITIVO_HIDCardsReader reaches
 * through the PC/SC calls of winscard.dll (Debian's pcsclite needs a reader and its daemon, and has
 * no "A" names and 64-bit handles). One reader, "Stand-in HID Reader 0", holding the Mifare 1K card
 * described in the file $WINSCARD_STANDIN_CARD (default winscard-card.txt beside the library),
 * lines "uid=<hex>", "key=<12 hex, key A, default FFFFFFFFFFFF>", "block<n>=<32 hex>"; no file, no
 * card. The reader answers the APDUs the program sends: FF CA (the UID), FF 82 (load a key),
 * FF 86 (authenticate a block with the loaded key; 63 00 when it is not the card's), FF B0 (read
 * an authenticated block); others 6A 81. The records are laid out as the program declares them
 * (its SCARD_READERSTATE: two string pointers, three ints, a 37-byte ATR). Mono finds the library
 * for "winscard.dll" and for "Winscard.dll" (both names are imported) as libwinscard.so and
 * libWinscard.dll.so, the same build. Every call, with the APDUs in and out, is appended to
 * $WINSCARD_STANDIN_LOG (default winscard.log beside the library). */
#define _GNU_SOURCE
#include <ctype.h>
#include <dlfcn.h>
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

#define LETTORE "Stand-in HID Reader 0"
#define SCARD_E_INVALID_HANDLE 0x80100003
#define SCARD_E_UNKNOWN_READER 0x80100009
#define SCARD_E_NO_SMARTCARD 0x8010000C
#define SCARD_STATE_CHANGED 0x2
#define SCARD_STATE_EMPTY 0x10
#define SCARD_STATE_PRESENT 0x20

typedef struct { int32_t dwProtocol, cbPciLength; } SCARD_IO_REQUEST;
typedef struct { char *RdrName; char *UserData; int32_t RdrCurrState, RdrEventState, ATRLength; uint8_t ATRValue[37]; } SCARD_READERSTATE;

/* the contactless Mifare Classic 1K ATR of the PC/SC specification, part 3 */
static const uint8_t atr[] = { 0x3B, 0x8F, 0x80, 0x01, 0x80, 0x4F, 0x0C, 0xA0, 0x00, 0x00, 0x03, 0x06, 0x03, 0x00, 0x01, 0x00, 0x00, 0x00, 0x00, 0x6A };

typedef struct { int presente, uidlen; uint8_t uid[10], chiave[6], blocchi[64][16]; } Carta;

static int contesti, carta_collegata, autenticato = -1;
static uint8_t chiave_caricata[6];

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
    percorso(nome, sizeof nome, "WINSCARD_STANDIN_LOG", "winscard.log");
    if (!(f = fopen(nome, "a"))) return;
    strftime(quando, sizeof quando, "%Y-%m-%d %H:%M:%S", localtime(&t));
    fprintf(f, "%s ", quando);
    va_start(a, formato);
    vfprintf(f, formato, a);
    va_end(a);
    fputc('\n', f);
    fclose(f);
}

static const char *esadecimale(const uint8_t *b, int n)
{
    static char testo[2][1024];
    static int giro;
    char *t = testo[giro++ % 2];
    for (int i = 0; i < n && i < 500; i++) sprintf(t + 3 * i, "%02X ", b[i]);
    t[n > 0 ? 3 * (n < 500 ? n : 500) - 1 : 0] = 0;
    return t;
}

/* hex digits into bytes, at most max; the count read */
static int byte_da(const char *testo, uint8_t *dest, int max)
{
    int n = 0;
    while (n < max && isxdigit((unsigned char)testo[0]) && isxdigit((unsigned char)testo[1])) {
        sscanf(testo, "%2hhx", &dest[n++]);
        testo += 2;
    }
    return n;
}

static void leggi_carta(Carta *c)
{
    char nome[1024], riga[256];
    FILE *f;
    memset(c, 0, sizeof *c);
    memset(c->chiave, 0xFF, sizeof c->chiave);
    percorso(nome, sizeof nome, "WINSCARD_STANDIN_CARD", "winscard-card.txt");
    if (!(f = fopen(nome, "r"))) return;
    c->presente = 1;
    while (fgets(riga, sizeof riga, f)) {
        int blocco;
        if (strncmp(riga, "uid=", 4) == 0) c->uidlen = byte_da(riga + 4, c->uid, 10);
        else if (strncmp(riga, "key=", 4) == 0) byte_da(riga + 4, c->chiave, 6);
        else if (sscanf(riga, "block%d=", &blocco) == 1 && blocco >= 0 && blocco < 64) byte_da(strchr(riga, '=') + 1, c->blocchi[blocco], 16);
    }
    fclose(f);
}

int SCardEstablishContext(int32_t ambito, int32_t r1, int32_t r2, int32_t *contesto)
{
    *contesto = ++contesti;
    scrivi("SCardEstablishContext scope %d -> 0 context %d", ambito, *contesto);
    return 0;
}

int SCardReleaseContext(int32_t contesto) { scrivi("SCardReleaseContext %d -> 0", contesto); return 0; }

int SCardListReadersA(int32_t contesto, char *gruppi, char *lettori, int32_t *lunghezza)
{
    int32_t serve = (int32_t)strlen(LETTORE) + 2;
    if (*lunghezza >= serve && lettori) {
        memcpy(lettori, LETTORE, strlen(LETTORE) + 1);
        lettori[serve - 1] = 0;
    }
    scrivi("SCardListReadersA context %d length %d -> 0 \"%s\" (%d)", contesto, *lunghezza, LETTORE, serve);
    *lunghezza = serve;
    return 0;
}

int SCardGetStatusChangeA(int32_t contesto, int32_t attesa, SCARD_READERSTATE *stati, int32_t quanti)
{
    Carta c;
    leggi_carta(&c);
    for (int i = 0; i < quanti; i++) {
        if (!stati[i].RdrName || strcmp(stati[i].RdrName, LETTORE) != 0) {
            scrivi("SCardGetStatusChangeA %s -> unknown reader", stati[i].RdrName ? stati[i].RdrName : "");
            return (int)SCARD_E_UNKNOWN_READER;
        }
        memset(stati[i].ATRValue, 0, sizeof stati[i].ATRValue);
        stati[i].ATRLength = c.presente ? (int32_t)sizeof atr : 0;
        if (c.presente) memcpy(stati[i].ATRValue, atr, sizeof atr);
        stati[i].RdrEventState = (c.presente ? SCARD_STATE_PRESENT : SCARD_STATE_EMPTY) | SCARD_STATE_CHANGED;
        scrivi("SCardGetStatusChangeA %s timeout %d -> 0 %s ATR %s", stati[i].RdrName, attesa, c.presente ? "card" : "empty", esadecimale(stati[i].ATRValue, stati[i].ATRLength));
    }
    return 0;
}

int SCardConnectA(int32_t contesto, char *lettore, int32_t condivisione, int32_t protocolli, int32_t *scheda, int32_t *protocollo)
{
    Carta c;
    leggi_carta(&c);
    if (!lettore || strcmp(lettore, LETTORE) != 0) { scrivi("SCardConnectA %s -> unknown reader", lettore ? lettore : ""); return (int)SCARD_E_UNKNOWN_READER; }
    if (!c.presente) { scrivi("SCardConnectA %s -> no card", lettore); return (int)SCARD_E_NO_SMARTCARD; }
    carta_collegata = 1;
    autenticato = -1;
    *scheda = 1;
    *protocollo = protocolli & 2 ? 2 : 1;
    scrivi("SCardConnectA %s share %d protocols %d -> 0 card %d protocol %d", lettore, condivisione, protocolli, *scheda, *protocollo);
    return 0;
}

int SCardDisconnect(int32_t scheda, int32_t disposizione)
{
    scrivi("SCardDisconnect %d disposition %d -> 0", scheda, disposizione);
    carta_collegata = 0;
    autenticato = -1;
    return 0;
}

int SCardTransmit(int32_t scheda, SCARD_IO_REQUEST *invio, uint8_t *dati, int32_t lunghezza, SCARD_IO_REQUEST *ricezione, uint8_t *risposta, int32_t *lunghezza_risposta)
{
    Carta c;
    uint8_t r[258];
    int n = 0;
    if (!carta_collegata || scheda != 1) { scrivi("SCardTransmit %d %s -> invalid handle", scheda, esadecimale(dati, lunghezza)); return (int)SCARD_E_INVALID_HANDLE; }
    leggi_carta(&c);
    if (lunghezza >= 5 && dati[0] == 0xFF && dati[1] == 0xCA) {
        memcpy(r, c.uid, c.uidlen);
        n = c.uidlen;
        r[n++] = 0x90; r[n++] = 0x00;
    } else if (lunghezza >= 11 && dati[0] == 0xFF && dati[1] == 0x82 && dati[4] == 6) {
        memcpy(chiave_caricata, dati + 5, 6);
        r[n++] = 0x90; r[n++] = 0x00;
    } else if (lunghezza >= 10 && dati[0] == 0xFF && dati[1] == 0x86) {
        int blocco = dati[7];
        autenticato = memcmp(chiave_caricata, c.chiave, 6) == 0 && blocco < 64 ? blocco / 4 : -1;
        r[n++] = autenticato >= 0 ? 0x90 : 0x63; r[n++] = 0x00;
    } else if (lunghezza >= 5 && dati[0] == 0xFF && dati[1] == 0xB0) {
        int blocco = dati[3];
        if (blocco < 64 && blocco / 4 == autenticato) {
            memcpy(r, c.blocchi[blocco], 16);
            n = 16;
            r[n++] = 0x90; r[n++] = 0x00;
        } else {
            r[n++] = 0x69; r[n++] = 0x82;
        }
    } else {
        r[n++] = 0x6A; r[n++] = 0x81;
    }
    if (n > *lunghezza_risposta) n = *lunghezza_risposta;
    memcpy(risposta, r, n);
    *lunghezza_risposta = n;
    scrivi("SCardTransmit %d > %s < %s", scheda, esadecimale(dati, lunghezza), esadecimale(r, n));
    return 0;
}
