/* VeriFone: a stand-in for the VeriFone payment terminal and its IAE17.dll, which B080_VeriFone
 * imports for the bill's card payment. Mono finds libIAE17.so for "IAE17.dll" beside Retail.exe.
 * It has only the calls B080 makes (_IAE17_SetTimeout, _IAE17_InitEth, _IAE17_InitRS232,
 * _IAE17_Payment, _IAE17_Free) and its records are laid out as B080's TECRData, TPOSData,
 * TETHParameters and TCOMParameters (packed, fixed text fields). Every payment is approved: the
 * answer carries the terminal id, result "00", a STAN and authorisation code counted up from 1,
 * the amount, and (unless Ticket2Ecr is "0") the customer's ticket, its lines ended by '}'.
 * Every call, with what it received and what it answered, is appended to $IAE17_STANDIN_LOG
 * (default iae17.log beside the library). */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

#pragma pack(push, 1)
typedef struct {
    char Amount[9], ECRId[9], PaymentType[2], TerminalId[9], Contract[129], PreauthorizationCode[10], STAN[7],
         Ticket2Ecr[2], DatiAgg[2], TypeReprint[2], TipoStornoR[2], PANABI[6], IdAcquirer[12], DataStornoR[11],
         AuthorizationCode[7], DllType[2], DatiAggiuntiviIsoRisposta[3], DatiAggiuntiviTagRisposta[9],
         DatiAggiuntiviNumeroTag[5], DatiAggiuntiviTag1[101], DatiAggiuntiviTag2[101], DatiAggiuntiviTag3[101],
         DatiAggiuntiviTag4[101], ExtendedPaymentType[2];
} TECRData;
typedef struct {
    char TerminalId[9], AcquirerId[12], TransactionType[4], TransactionResult[3], KODescription[25], CardType[2],
         STAN[7], POSBalance[17], BankBalance[17], PAN[20], AuthorizationCode[7], OperationNumber[7], AmountAuth[9],
         PreauthorizationCode[10], ActionCode[4], DataTrs[8], AmountEcho[9], Ticket[4097], EsitoLetturaTrk2[4],
         Trk2[41], EsitoLetturaTrk1[4], Trk1[255], StatoPos[2], InfoRelease[65], DatiAggiuntiviTagDaGt[256];
} TPOSData;
typedef struct { uint8_t IPAddress[16]; int32_t Port; } TETHParameters;
typedef struct { uint8_t COMPort[6]; uint8_t BaudRate, DataBits, Parity, Stopbits; } TCOMParameters;
#pragma pack(pop)

static int timeout, operazioni;
static char collegamento[64] = "(none)";

static void scrivi(const char *formato, ...)
{
    char nome[1024];
    const char *v = getenv("IAE17_STANDIN_LOG");
    Dl_info info;
    va_list a;
    FILE *f;
    time_t t = time(NULL);
    char quando[32];
    if (v && *v) snprintf(nome, sizeof nome, "%s", v);
    else if (dladdr((void *)scrivi, &info) && info.dli_fname && strrchr(info.dli_fname, '/'))
        snprintf(nome, sizeof nome, "%.*s/iae17.log", (int)(strrchr(info.dli_fname, '/') - info.dli_fname), info.dli_fname);
    else snprintf(nome, sizeof nome, "iae17.log");
    if (!(f = fopen(nome, "a"))) return;
    strftime(quando, sizeof quando, "%Y-%m-%d %H:%M:%S", localtime(&t));
    fprintf(f, "%s ", quando);
    va_start(a, formato);
    vfprintf(f, formato, a);
    va_end(a);
    fputc('\n', f);
    fclose(f);
}

/* a fixed text field as a C string (it need not end in a zero) */
static const char *campo(const char *c, size_t n)
{
    static char buf[8][256];
    static int giro;
    char *b = buf[giro++ % 8];
    size_t l = 0;
    while (l < n && l < 255 && c[l]) { b[l] = c[l]; l++; }
    b[l] = 0;
    return b;
}

/* writes text into a fixed field, zero-filled, always leaving its last byte zero */
static void metti(char *c, size_t n, const char *testo)
{
    size_t l = strlen(testo) < n - 1 ? strlen(testo) : n - 1;
    memset(c, 0, n);
    memcpy(c, testo, l);
}

int _IAE17_SetTimeout(int secondi) { timeout = secondi; scrivi("_IAE17_SetTimeout %d -> 0", secondi); return 0; }

void _IAE17_InitEth(TETHParameters *p)
{
    snprintf(collegamento, sizeof collegamento, "eth %s:%d", campo((const char *)p->IPAddress, 16), p->Port);
    scrivi("_IAE17_InitEth %s", collegamento);
}

void _IAE17_InitRS232(TCOMParameters *p)
{
    snprintf(collegamento, sizeof collegamento, "rs232 %s baud#%d data#%d parity#%d stop#%d",
             campo((const char *)p->COMPort, 6), p->BaudRate, p->DataBits, p->Parity, p->Stopbits);
    scrivi("_IAE17_InitRS232 %s", collegamento);
}

void _IAE17_Free(void) { scrivi("_IAE17_Free %s", collegamento); snprintf(collegamento, sizeof collegamento, "(none)"); }

int _IAE17_Payment(TECRData *ecr, TPOSData *pos)
{
    char testo[16], terminale[16], ticket[1024];
    long centesimi = atol(campo(ecr->Amount, 9));
    time_t t = time(NULL);
    operazioni++;
    snprintf(terminale, sizeof terminale, "%s", *campo(ecr->TerminalId, 9) ? campo(ecr->TerminalId, 9) : "00000001");
    scrivi("_IAE17_Payment on %s timeout %d: amount %s paymentType %s terminalId %s ticket2Ecr %s",
           collegamento, timeout, campo(ecr->Amount, 9), campo(ecr->PaymentType, 2), campo(ecr->TerminalId, 9), campo(ecr->Ticket2Ecr, 2));
    memset(pos, 0, sizeof *pos);
    metti(pos->TerminalId, sizeof pos->TerminalId, terminale);
    metti(pos->AcquirerId, sizeof pos->AcquirerId, "00000000001");
    metti(pos->TransactionType, sizeof pos->TransactionType, "PAG");
    metti(pos->TransactionResult, sizeof pos->TransactionResult, "00");
    metti(pos->CardType, sizeof pos->CardType, "1");
    snprintf(testo, sizeof testo, "%06d", operazioni);
    metti(pos->STAN, sizeof pos->STAN, testo);
    metti(pos->OperationNumber, sizeof pos->OperationNumber, testo);
    metti(pos->AuthorizationCode, sizeof pos->AuthorizationCode, testo);
    metti(pos->PAN, sizeof pos->PAN, "************0000");
    metti(pos->ActionCode, sizeof pos->ActionCode, "000");
    strftime(testo, sizeof testo, "%d%m%y", localtime(&t));
    metti(pos->DataTrs, sizeof pos->DataTrs, testo);
    metti(pos->AmountAuth, sizeof pos->AmountAuth, campo(ecr->Amount, 9));
    metti(pos->AmountEcho, sizeof pos->AmountEcho, campo(ecr->Amount, 9));
    metti(pos->StatoPos, sizeof pos->StatoPos, "0");
    if (campo(ecr->Ticket2Ecr, 2)[0] != '0') {
        snprintf(ticket, sizeof ticket, "PAGAMENTO}TERMINALE %s}STAN %06d AUT. %06d}IMPORTO EUR %ld,%02ld}TRANSAZIONE ESEGUITA}",
                 terminale, operazioni, operazioni, centesimi / 100, centesimi % 100);
        metti(pos->Ticket, sizeof pos->Ticket, ticket);
    }
    scrivi("_IAE17_Payment -> 0 result 00 stan %06d auth %06d amount %s ticket %s", operazioni, operazioni, campo(pos->AmountAuth, 9), pos->Ticket);
    return 0;
}
