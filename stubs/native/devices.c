/*
 * devices.c - stand-in for the device DLLs the till's device library (LibreriaRegistratori) calls
 * through P/Invoke: CCC.dll (SafePay cash recycler), CeFdll.dll (CUSTOM fiscal printers),
 * winscard.dll (PC/SC card readers) and the kernel32 serial-port calls of the GQ8 card reader.
 * Under Mono, LibreriaRegistratori.dll.config maps those DLL names to libdevices.so (<dllmap>).
 * It does what Linux can and answers as a PC without the device would:
 *   - CCC_*: one SafePay recycler, attached when the folder $SAFEPAY_DIR exists (else a PC with no
 *     recycler: ProtocolStart gives CCC_E_NODEVICE). The folder holds its state as "value:count"
 *     lists in cents (coins ';' notes): "cassa" the stock it pays out from, "cassetta" the notes
 *     moved to the cassette, "inserito" the cash a customer has put in and not yet taken (written
 *     by whoever puts the cash in). ProtocolStart gives the version (0x202 for 2.2); LogIn/LogOut;
 *     Deposit reads what was put in, GetDeposit takes it into the stock; Dispense pays an amount
 *     (largest pieces first) or a list of pieces, whole or not at all (CCC_E_NOCHANGE); cash count,
 *     note transfer, cassette state, open cover; session calls before a start give
 *     CCC_E_NOTSTARTED. CCC_Message tells the last result once, then
 *     an empty text until the next result.
 *   - VbCEF*: a CUSTOM printer on a serial port (VbCEFOpen opens $COMPORTS_DIR/COMn, as the
 *     kernel32 calls below do; no such file: no printer on that port) or on the network
 *     (VbCEFOpenEth connects to host:port over TCP); VbCEFWrite sends each command text there,
 *     ended by CR, so the peer on the other end keeps the journal.
 *   - SCard*: the readers are the files in $PCSC_READERS (default /tmp/pcsc); each file's content
 *     is the hex UID of the card in that reader, an empty file a reader with no card. No folder or
 *     no file: no reader attached (SCARD_E_NO_READERS_AVAILABLE).
 *   - kernel32 comm calls: "\\.\COMn" opens $COMPORTS_DIR/COMn (default ./COMn, a serial device or
 *     the pseudo-terminal link a serial peer made), set up with termios. A pty has no line timing,
 *     so ReadFile returns what has arrived once the line is quiet (first byte awaited up to
 *     ReadTotalTimeoutConstant, 500 ms when 0). I/O completes at once, also on overlapped handles.
 *   - kernel32 disk IDENTIFY (the licence's machine serial, GUARDIAN.GetHWSerial): CreateFileA on
 *     "\\.\PhysicalDrive0" or "\\.\Smartvsd" opens the first disk, DeviceIoControl
 *     DFP_RECEIVE_DRIVE_DATA with IDENTIFY (0xEC) answers its serial: the first line of the file
 *     $DISK_SERIAL_FILE (default /etc/machine-id), padded with spaces or cut to the 20 characters
 *     of an IDENTIFY block, bytes swapped in each word as a disk gives them. No file or an empty
 *     one: no disk (ERROR_FILE_NOT_FOUND).
 * Built by stubs/native/native.targets (gcc -shared -fPIC) as bin/libdevices.so.
 */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <errno.h>
#include <fcntl.h>
#include <unistd.h>
#include <dirent.h>
#include <netdb.h>
#include <poll.h>
#include <pthread.h>
#include <termios.h>
#include <time.h>
#include <sys/file.h>
#include <sys/ioctl.h>
#include <sys/socket.h>
#include <sys/stat.h>

typedef int32_t BOOL;

/* ------------------------------------------------------------------ CCC.dll (SafePay) ---- */

#define CCC_OK 0
#define CCC_E_PARAM (-1)
#define CCC_E_NODEVICE (-2)
#define CCC_E_NOTSTARTED (-3)
#define CCC_E_NOTLOGGED (-4)
#define CCC_E_NOCHANGE (-5)
#define CCC_E_STATE (-6)

/* The denominations in cents: coins, then notes (a ';' parts them in the lists). */
static const int ccc_units[15] = {1, 2, 5, 10, 20, 50, 100, 200, 500, 1000, 2000, 5000, 10000, 20000, 50000};
#define CCC_FIRST_NOTE 8

static char ccc_connection[512];
static char ccc_message[256] = "Protocollo non selezionato";
static int ccc_started, ccc_logged, ccc_cover;
static char ccc_operator[64];
static int ccc_cassette_state[10];

static const char *ccc_dir(void)
{
    const char *d = getenv("SAFEPAY_DIR");
    return d && *d ? d : NULL;
}

/* Reads a "value:count" list (',' and ';' between pairs) into counts per denomination. */
static int ccc_parse(const char *list, int counts[15])
{
    const char *p = list;
    memset(counts, 0, 15 * sizeof(int));
    while (p && *p) {
        int value, count, i, n = 0;
        if (sscanf(p, "%d:%d%n", &value, &count, &n) != 2 || count < 0)
            return -1;
        for (i = 0; i < 15 && ccc_units[i] != value; i++)
            ;
        if (i == 15)
            return -1;
        counts[i] += count;
        p += n;
        while (*p == ',' || *p == ';' || *p == '\r' || *p == '\n' || *p == ' ')
            p++;
    }
    return 0;
}

/* Writes counts as the device lists them: only the denominations held, coins ';' notes. */
static void ccc_format(const int counts[15], char *out, size_t size)
{
    size_t n = 0;
    int i, coins = 0;
    out[0] = 0;
    for (i = 0; i < 15 && n < size; i++) {
        if (counts[i] <= 0)
            continue;
        n += snprintf(out + n, size - n, "%s%d:%d", n == 0 ? "" : (i >= CCC_FIRST_NOTE && coins ? ";" : ","), ccc_units[i], counts[i]);
        if (i < CCC_FIRST_NOTE)
            coins = 1;
        else
            coins = 0;
    }
}

static int ccc_total(const int counts[15])
{
    int i, t = 0;
    for (i = 0; i < 15; i++)
        t += ccc_units[i] * counts[i];
    return t;
}

/* The state files: <dir>/cassa (the recycler's stock), <dir>/cassetta (notes moved to the
   cassette), <dir>/inserito (the cash put in and not yet taken, written by whoever puts it in). */
static void ccc_path(char *path, size_t size, const char *name)
{
    snprintf(path, size, "%s/%s", ccc_dir(), name);
}

static void ccc_load(const char *name, int counts[15])
{
    char path[1024], list[1536] = "";
    FILE *f;
    ccc_path(path, sizeof path, name);
    if ((f = fopen(path, "r"))) {
        if (!fgets(list, sizeof list, f))
            list[0] = 0;
        fclose(f);
    }
    if (ccc_parse(list, counts) != 0)
        memset(counts, 0, 15 * sizeof(int));
}

static void ccc_save(const char *name, const int counts[15])
{
    char path[1024], list[1536];
    FILE *f;
    ccc_path(path, sizeof path, name);
    ccc_format(counts, list, sizeof list);
    if ((f = fopen(path, "w"))) {
        fprintf(f, "%s\n", list);
        fclose(f);
    }
}

static int ccc_session(int need_login)
{
    if (!ccc_started) {
        snprintf(ccc_message, sizeof ccc_message, "Protocollo non avviato");
        return CCC_E_NOTSTARTED;
    }
    if (need_login && !ccc_logged) {
        snprintf(ccc_message, sizeof ccc_message, "Nessun operatore collegato");
        return CCC_E_NOTLOGGED;
    }
    return CCC_OK;
}

int32_t CCC_ProtocolSelect(const char *connection)
{
    if (!connection || !strstr(connection, "pro:") ||
        (!strstr(connection, "cha:rs232") && !strstr(connection, "cha:tcp"))) {
        snprintf(ccc_message, sizeof ccc_message, "Stringa di connessione non valida");
        return CCC_E_PARAM;
    }
    snprintf(ccc_connection, sizeof ccc_connection, "%s", connection);
    snprintf(ccc_message, sizeof ccc_message, "Protocollo selezionato: %s", connection);
    return CCC_OK;
}

/* Started: returns the protocol version (major in the high byte, 0x202 for 2.2). */
int32_t CCC_ProtocolStartV(int16_t major, int16_t minor)
{
    struct stat st;
    if (!ccc_connection[0])
        return CCC_E_PARAM;
    if (!ccc_dir() || stat(ccc_dir(), &st) != 0 || !S_ISDIR(st.st_mode)) {
        snprintf(ccc_message, sizeof ccc_message, "Nessun SafePay collegato (%s, v%d.%d)", ccc_connection, major, minor);
        return CCC_E_NODEVICE;
    }
    ccc_started = 1;
    snprintf(ccc_message, sizeof ccc_message, "SafePay pronto (v%d.%d)", major, minor);
    return (major << 8) | minor;
}

int32_t CCC_ProtocolStop(void)
{
    ccc_started = ccc_logged = 0;
    return CCC_OK;
}

void CCC_LoggingStart(uint8_t level, const char *file) { (void)level; (void)file; }
void CCC_LoggingStop(void) {}

int32_t CCC_Message(char *buf)
{
    if (buf)
        strcpy(buf, ccc_message);
    ccc_message[0] = '\0';
    return CCC_OK;
}

int32_t CCC_LogIn(const char *op, const char *dt)
{
    int r = ccc_session(0);
    if (r != CCC_OK)
        return r;
    if (!op || !*op || !dt || strlen(dt) != 14) {
        snprintf(ccc_message, sizeof ccc_message, "Operatore o data non validi");
        return CCC_E_PARAM;
    }
    snprintf(ccc_operator, sizeof ccc_operator, "%s", op);
    ccc_logged = 1;
    snprintf(ccc_message, sizeof ccc_message, "Operatore %s collegato", ccc_operator);
    return CCC_OK;
}

int32_t CCC_LogOut(void)
{
    int r = ccc_session(1);
    if (r != CCC_OK)
        return r;
    ccc_logged = 0;
    snprintf(ccc_message, sizeof ccc_message, "Operatore %s scollegato", ccc_operator);
    return CCC_OK;
}

/* The cash put in so far (not yet taken into the stock). */
int32_t CCC_Deposit(int32_t *amount)
{
    int inserted[15], r = ccc_session(1);
    if (r != CCC_OK)
        return r;
    ccc_load("inserito", inserted);
    if (amount)
        *amount = ccc_total(inserted);
    return CCC_OK;
}

int32_t SP_Deposit(int32_t *amount, char *cnt, char *iso)
{
    int inserted[15], r = ccc_session(1);
    if (r != CCC_OK)
        return r;
    ccc_load("inserito", inserted);
    if (amount)
        *amount = ccc_total(inserted);
    if (cnt)
        ccc_format(inserted, cnt, 1536);
    if (iso)
        strcpy(iso, "EUR");
    return CCC_OK;
}

/* Ends the deposit: the cash put in goes into the stock. */
int32_t CCC_GetDeposit(int32_t *amount, uint8_t type, char *cnt, char *iso)
{
    int inserted[15], stock[15], i, r = ccc_session(1);
    char path[1024];
    if (r != CCC_OK)
        return r;
    ccc_load("inserito", inserted);
    ccc_load("cassa", stock);
    for (i = 0; i < 15; i++)
        stock[i] += inserted[i];
    ccc_save("cassa", stock);
    ccc_path(path, sizeof path, "inserito");
    unlink(path);
    if (amount)
        *amount = ccc_total(inserted);
    if (cnt)
        ccc_format(inserted, cnt, 1536);
    if (iso)
        strcpy(iso, "EUR");
    snprintf(ccc_message, sizeof ccc_message, "Deposito (%d): %d.%02d EUR", type, ccc_total(inserted) / 100, ccc_total(inserted) % 100);
    return CCC_OK;
}

/* Pays out an amount (the device picks the pieces, largest first) or, with amount 0, the pieces
   listed in cnt. Nothing leaves the stock unless the whole payout can be made. */
int32_t CCC_Dispense(int32_t *amount, uint8_t type, char *cnt, char *iso, uint8_t mode)
{
    int stock[15], out[15], i, left, r = ccc_session(1);
    (void)iso; (void)mode;
    if (r != CCC_OK)
        return r;
    if (!amount || *amount < 0)
        return CCC_E_PARAM;
    ccc_load("cassa", stock);
    if (*amount == 0) {
        if (!cnt || ccc_parse(cnt, out) != 0) {
            snprintf(ccc_message, sizeof ccc_message, "Elenco pezzi non valido");
            return CCC_E_PARAM;
        }
        for (i = 0; i < 15; i++)
            if (out[i] > stock[i]) {
                snprintf(ccc_message, sizeof ccc_message, "Pezzi da %d.%02d EUR non disponibili", ccc_units[i] / 100, ccc_units[i] % 100);
                return CCC_E_NOCHANGE;
            }
    } else {
        memset(out, 0, sizeof out);
        left = *amount;
        for (i = 14; i >= 0; i--) {
            out[i] = left / ccc_units[i] < stock[i] ? left / ccc_units[i] : stock[i];
            left -= out[i] * ccc_units[i];
        }
        if (left != 0) {
            snprintf(ccc_message, sizeof ccc_message, "Resto di %d.%02d EUR non erogabile", *amount / 100, *amount % 100);
            return CCC_E_NOCHANGE;
        }
        if (cnt)
            ccc_format(out, cnt, 1536);
    }
    for (i = 0; i < 15; i++)
        stock[i] -= out[i];
    ccc_save("cassa", stock);
    *amount = ccc_total(out);
    snprintf(ccc_message, sizeof ccc_message, "Erogati (%d): %d.%02d EUR", type, *amount / 100, *amount % 100);
    return CCC_OK;
}

/* Bit 0 started, 1 operator logged in, 2 cover open, 3 cash put in and not yet taken. */
int32_t CCC_Status(int32_t *status)
{
    int inserted[15], r = ccc_session(0);
    if (r != CCC_OK)
        return r;
    ccc_load("inserito", inserted);
    if (status)
        *status = 1 | (ccc_logged ? 2 : 0) | (ccc_cover ? 4 : 0) | (ccc_total(inserted) ? 8 : 0);
    return CCC_OK;
}

/* Two bits per cassette (0-9): 1 holds notes, 2 out of service (state set to a nonzero value). */
int32_t CCC_FullStatus(int32_t *status)
{
    int held[15], i, r = ccc_session(0);
    if (r != CCC_OK)
        return r;
    ccc_load("cassetta", held);
    *status = 0;
    for (i = 0; i < 10; i++)
        if (ccc_cassette_state[i])
            *status |= 2 << (2 * i);
    for (i = CCC_FIRST_NOTE; i < 15; i++)
        if (held[i] && !ccc_cassette_state[0])
            *status |= 1;
    return CCC_OK;
}

/* Three bits per denomination of the stock, coins first: 4 when none are left. */
int32_t CCC_EmptyStatus(int32_t *status)
{
    int stock[15], i, r = ccc_session(0);
    if (r != CCC_OK)
        return r;
    ccc_load("cassa", stock);
    *status = 0;
    for (i = 0; i < CCC_FIRST_NOTE; i++)
        if (stock[i] == 0)
            *status |= 4 << (3 * i);
    return CCC_OK;
}

int32_t CCC_OpenCover(uint8_t cover)
{
    int r = ccc_session(1);
    if (r != CCC_OK)
        return r;
    if (cover < 1 || cover > 2)
        return CCC_E_PARAM;
    ccc_cover = cover;
    snprintf(ccc_message, sizeof ccc_message, "Sportello %d aperto", cover);
    return CCC_OK;
}

/* Moves every note of the stock to the cassette (dump mode 1 and above). */
int32_t CCC_NoteTransfer(uint8_t cassette, int16_t mode)
{
    int stock[15], held[15], i, moved = 0, r = ccc_session(1);
    if (r != CCC_OK)
        return r;
    if (cassette > 9 || mode < 1)
        return CCC_E_PARAM;
    if (ccc_cassette_state[cassette]) {
        snprintf(ccc_message, sizeof ccc_message, "Cassetta %d fuori servizio", cassette);
        return CCC_E_STATE;
    }
    ccc_load("cassa", stock);
    ccc_load("cassetta", held);
    for (i = CCC_FIRST_NOTE; i < 15; i++) {
        moved += stock[i] * ccc_units[i];
        held[i] += stock[i];
        stock[i] = 0;
    }
    ccc_save("cassa", stock);
    ccc_save("cassetta", held);
    snprintf(ccc_message, sizeof ccc_message, "Trasferiti in cassetta %d: %d.%02d EUR", cassette, moved / 100, moved % 100);
    return CCC_OK;
}

/* State 0 puts the cassette in service (emptied: its notes are taken away), any other out. */
int32_t CCC_SetCassetteState(uint8_t cassette, uint8_t state)
{
    int held[15], r = ccc_session(1);
    if (r != CCC_OK)
        return r;
    if (cassette > 9)
        return CCC_E_PARAM;
    ccc_cassette_state[cassette] = state;
    if (state == 0) {
        memset(held, 0, sizeof held);
        ccc_save("cassetta", held);
    }
    snprintf(ccc_message, sizeof ccc_message, "Cassetta %d %s", cassette, state ? "fuori servizio" : "in servizio");
    return CCC_OK;
}

#define CCC_UNITS_LIST "1,2,5,10,20,50,100,200;500,1000,2000,5000,10000,20000,50000"

int32_t CCC_GetCurrencyInfo(char *support, char *accept)
{
    int r = ccc_session(0);
    if (r != CCC_OK)
        return r;
    if (support) strcpy(support, "EUR");
    if (accept) strcpy(accept, "EUR");
    return CCC_OK;
}

int32_t CCC_GetCurrencyUnitInfo(char *iso, char *support, char *accept)
{
    int r = ccc_session(0);
    if (r != CCC_OK)
        return r;
    if (iso) strcpy(iso, "EUR");
    if (support) strcpy(support, CCC_UNITS_LIST);
    if (accept) strcpy(accept, CCC_UNITS_LIST);
    return CCC_OK;
}

int32_t CCC_GetCashCount(char *iso, char *cnt)
{
    int stock[15], r = ccc_session(0);
    if (r != CCC_OK)
        return r;
    ccc_load("cassa", stock);
    if (iso) strcpy(iso, "EUR");
    if (cnt) ccc_format(stock, cnt, 1536);
    return CCC_OK;
}

/* ------------------------------------------------------------- CeFdll.dll (CUSTOM) ---- */

static speed_t speed_of(int32_t baud);

/* the printer's link: a socket (network mode) or the serial port's file (serial mode) */
static int cef_socket = -1;

/* Serial mode: COMn is $COMPORTS_DIR/COMn (default ./COMn, the serial peer's pseudo-terminal link,
   as the kernel32 calls below open it), set raw at the given speed, parity, data and stop bits. */
int32_t VbCEFOpen(int32_t com, int32_t baud, uint8_t parity, uint8_t data, uint8_t stop, uint8_t flow, int32_t *syserr)
{
    const char *dir = getenv("COMPORTS_DIR");
    char path[1024];
    struct termios t;
    (void)flow;
    if (syserr)
        *syserr = 0;
    if (cef_socket >= 0)
        close(cef_socket);
    snprintf(path, sizeof path, "%s/COM%d", dir && *dir ? dir : ".", com);
    cef_socket = open(path, O_RDWR | O_NOCTTY);
    if (cef_socket < 0) {
        if (syserr) *syserr = 2; /* ERROR_FILE_NOT_FOUND: no CUSTOM printer on that port */
        return 1;
    }
    if (tcgetattr(cef_socket, &t) == 0) {
        cfmakeraw(&t);
        cfsetispeed(&t, speed_of(baud));
        cfsetospeed(&t, speed_of(baud));
        t.c_cflag &= ~(CSIZE | PARENB | PARODD | CSTOPB);
        t.c_cflag |= CLOCAL | CREAD | (data == 7 ? CS7 : CS8);
        if (parity == 1) t.c_cflag |= PARENB | PARODD;
        if (parity == 2) t.c_cflag |= PARENB;
        if (stop == 2) t.c_cflag |= CSTOPB;
        tcsetattr(cef_socket, TCSANOW, &t);
    }
    return 0;
}

int32_t VbCEFOpenEth(char **ip, int32_t port, int32_t *syserr)
{
    struct addrinfo hints = {0}, *res = NULL;
    char service[16];
    if (syserr)
        *syserr = 0;
    if (cef_socket >= 0)
        close(cef_socket);
    cef_socket = -1;
    hints.ai_socktype = SOCK_STREAM;
    snprintf(service, sizeof service, "%d", port);
    if (!ip || !*ip || getaddrinfo(*ip, service, &hints, &res) != 0) {
        if (syserr) *syserr = 11001; /* WSAHOST_NOT_FOUND */
        return 1;
    }
    cef_socket = socket(res->ai_family, res->ai_socktype, res->ai_protocol);
    if (cef_socket < 0 || connect(cef_socket, res->ai_addr, res->ai_addrlen) != 0) {
        if (syserr) *syserr = 10061; /* WSAECONNREFUSED */
        if (cef_socket >= 0) close(cef_socket);
        cef_socket = -1;
    }
    freeaddrinfo(res);
    return cef_socket < 0 ? 1 : 0;
}

int32_t VbCEFWrite(char **cmd, int32_t *syserr)
{
    size_t len;
    if (syserr)
        *syserr = 0;
    if (cef_socket < 0 || !cmd || !*cmd) {
        if (syserr) *syserr = 6; /* ERROR_INVALID_HANDLE */
        return 1;
    }
    len = strlen(*cmd);
    if (write(cef_socket, *cmd, len) != (ssize_t)len || write(cef_socket, "\r", 1) != 1) {
        if (syserr) *syserr = errno;
        return 1;
    }
    return 0;
}

int32_t VbCEFClose(int32_t *syserr)
{
    if (syserr)
        *syserr = 0;
    if (cef_socket >= 0)
        close(cef_socket);
    cef_socket = -1;
    return 0;
}

/* ------------------------------------------------------------ winscard.dll (PC/SC) ---- */

#define SCARD_S_SUCCESS 0
#define SCARD_E_INVALID_PARAMETER 0x80100004
#define SCARD_E_INSUFFICIENT_BUFFER 0x80100008
#define SCARD_E_UNKNOWN_READER 0x80100009
#define SCARD_E_NO_SMARTCARD 0x8010000C
#define SCARD_E_NO_READERS_AVAILABLE 0x8010002E
#define SCARD_STATE_CHANGED 0x2
#define SCARD_STATE_UNKNOWN 0x4
#define SCARD_STATE_EMPTY 0x10
#define SCARD_STATE_PRESENT 0x20

/* Layout as the caller declares it: two ANSI strings, three Integers, a 37-byte ATR. */
typedef struct {
    const char *reader;
    const char *user;
    int32_t current_state;
    int32_t event_state;
    int32_t atr_length;
    uint8_t atr[37];
} READERSTATE;

typedef struct {
    int32_t protocol;
    int32_t pci_length;
} IO_REQUEST;

/* The PC/SC part 3 ATR of a contactless storage card (ISO 14443 A, Mifare 1K). */
static const uint8_t contactless_atr[20] = {0x3B, 0x8F, 0x80, 0x01, 0x80, 0x4F, 0x0C, 0xA0, 0x00, 0x00,
                                            0x03, 0x06, 0x03, 0x00, 0x01, 0x00, 0x00, 0x00, 0x00, 0x6A};
static char connected[64][256];

static const char *readers_dir(void)
{
    const char *d = getenv("PCSC_READERS");
    return d && *d ? d : "/tmp/pcsc";
}

/* Reads the card UID of a reader: -1 no such reader, 0 no card, else the UID length. */
static int reader_card(const char *name, uint8_t *uid, int max)
{
    char path[1024], hex[256];
    FILE *f;
    int n = 0, i;
    if (!name || !*name || strchr(name, '/'))
        return -1;
    snprintf(path, sizeof path, "%s/%s", readers_dir(), name);
    if (!(f = fopen(path, "r")))
        return -1;
    if (!fgets(hex, sizeof hex, f))
        hex[0] = 0;
    fclose(f);
    for (i = 0; hex[i] && hex[i + 1] && n < max; i += 2) {
        unsigned v;
        if (sscanf(hex + i, "%2x", &v) != 1)
            break;
        uid[n++] = (uint8_t)v;
    }
    return n;
}

int32_t SCardEstablishContext(int32_t scope, int32_t r1, int32_t r2, int32_t *context)
{
    static int32_t next = 1;
    (void)scope; (void)r1; (void)r2;
    if (!context)
        return (int32_t)SCARD_E_INVALID_PARAMETER;
    *context = next++;
    return SCARD_S_SUCCESS;
}

int32_t SCardReleaseContext(int32_t context) { (void)context; return SCARD_S_SUCCESS; }

int32_t SCardListReadersA(int32_t context, const char *groups, char *list, int32_t *length)
{
    DIR *d = opendir(readers_dir());
    struct dirent *e;
    char names[4096];
    int32_t n = 0;
    (void)context; (void)groups;
    if (!length)
        return (int32_t)SCARD_E_INVALID_PARAMETER;
    if (d) {
        while ((e = readdir(d)) != NULL)
            if (e->d_name[0] != '.' && n + (int32_t)strlen(e->d_name) + 2 < (int32_t)sizeof names) {
                strcpy(names + n, e->d_name);
                n += (int32_t)strlen(e->d_name) + 1;
            }
        closedir(d);
    }
    if (n == 0)
        return (int32_t)SCARD_E_NO_READERS_AVAILABLE;
    names[n++] = 0;
    if (!list || *length < n) {
        *length = n;
        return (int32_t)SCARD_E_INSUFFICIENT_BUFFER;
    }
    memcpy(list, names, (size_t)n);
    *length = n;
    return SCARD_S_SUCCESS;
}

int32_t SCardGetStatusChangeA(int32_t context, int32_t timeout, READERSTATE *states, int32_t count)
{
    int32_t i;
    uint8_t uid[64];
    (void)context; (void)timeout;
    if (!states || count < 0)
        return (int32_t)SCARD_E_INVALID_PARAMETER;
    for (i = 0; i < count; i++) {
        int card = reader_card(states[i].reader, uid, sizeof uid);
        memset(states[i].atr, 0, sizeof states[i].atr);
        states[i].atr_length = 0;
        if (card < 0) {
            states[i].event_state = SCARD_STATE_UNKNOWN | SCARD_STATE_CHANGED;
        } else if (card == 0) {
            states[i].event_state = SCARD_STATE_EMPTY | SCARD_STATE_CHANGED;
        } else {
            states[i].event_state = SCARD_STATE_PRESENT | SCARD_STATE_CHANGED;
            memcpy(states[i].atr, contactless_atr, sizeof contactless_atr);
            states[i].atr_length = sizeof contactless_atr;
        }
    }
    return SCARD_S_SUCCESS;
}

int32_t SCardConnectA(int32_t context, const char *reader, int32_t share, int32_t protocols, int32_t *card, int32_t *active)
{
    uint8_t uid[64];
    int i, n = reader_card(reader, uid, sizeof uid);
    (void)context; (void)share;
    if (n < 0)
        return (int32_t)SCARD_E_UNKNOWN_READER;
    if (n == 0)
        return (int32_t)SCARD_E_NO_SMARTCARD;
    for (i = 1; i < 64 && connected[i][0]; i++)
        ;
    if (i == 64)
        i = 1;
    snprintf(connected[i], sizeof connected[i], "%s", reader);
    if (card) *card = i;
    if (active) *active = (protocols & 2) ? 2 : 1;
    return SCARD_S_SUCCESS;
}

int32_t SCardDisconnect(int32_t card, int32_t disposition)
{
    (void)disposition;
    if (card > 0 && card < 64)
        connected[card][0] = 0;
    return SCARD_S_SUCCESS;
}

int32_t SCardTransmit(int32_t card, IO_REQUEST *send_pci, const uint8_t *send, int32_t send_len,
                      IO_REQUEST *recv_pci, uint8_t *recv, int32_t *recv_len)
{
    uint8_t uid[64];
    int n;
    (void)send_pci; (void)recv_pci;
    if (card <= 0 || card >= 64 || !connected[card][0] || !send || !recv || !recv_len)
        return (int32_t)SCARD_E_INVALID_PARAMETER;
    n = reader_card(connected[card], uid, sizeof uid);
    if (n <= 0)
        return (int32_t)SCARD_E_NO_SMARTCARD;
    if (send_len >= 5 && send[0] == 0xFF && send[1] == 0xCA && send[2] == 0x00 && send[3] == 0x00) {
        /* GET DATA (UID): the UID followed by status 90 00 */
        if (*recv_len < n + 2)
            return (int32_t)SCARD_E_INSUFFICIENT_BUFFER;
        memcpy(recv, uid, (size_t)n);
        recv[n] = 0x90;
        recv[n + 1] = 0x00;
        *recv_len = n + 2;
    } else {
        if (*recv_len < 2)
            return (int32_t)SCARD_E_INSUFFICIENT_BUFFER;
        recv[0] = 0x6A; /* function not supported */
        recv[1] = 0x81;
        *recv_len = 2;
    }
    return SCARD_S_SUCCESS;
}

/* ------------------------------------------------------------ kernel32 serial ports ---- */

#define ERROR_FILE_NOT_FOUND 2
#define ERROR_ACCESS_DENIED 5
#define ERROR_INVALID_HANDLE 6
#define ERROR_INVALID_PARAMETER 87
#define WAIT_OBJECT_0 0
#define WAIT_TIMEOUT 258
#define EV_RXCHAR 1
#define EVENT_BASE 0x4000
#define DISK_HANDLE 0x5000

#pragma pack(push, 1)
typedef struct {
    int32_t DCBlength, BaudRate, Bits1;
    int16_t wReserved, XonLim, XoffLim;
    uint8_t ByteSize, Parity, StopBits;
    char XonChar, XoffChar, ErrorChar, EofChar, EvtChar;
    int16_t wReserved1;
} DCB;
typedef struct {
    int32_t ReadIntervalTimeout, ReadTotalTimeoutMultiplier, ReadTotalTimeoutConstant,
        WriteTotalTimeoutMultiplier, WriteTotalTimeoutConstant;
} COMMTIMEOUTS;
typedef struct {
    int32_t fBitFields, cbInQue, cbOutQue;
} COMSTAT;
typedef struct {
    int32_t Internal, InternalHigh, Offset, OffsetHigh;
    intptr_t hEvent;
} OVERLAPPED;
#pragma pack(pop)

typedef struct {
    int used;
    DCB dcb;
    COMMTIMEOUTS timeouts;
    int32_t mask;
} port_t;

typedef struct {
    int used, manual, signaled;
    pthread_mutex_t lock;
    pthread_cond_t cond;
} event_t;

static port_t ports[1024];
static event_t events[256];

static port_t *port_of(intptr_t h)
{
    return (h > 0 && h < 1024 && ports[h].used) ? &ports[h] : NULL;
}

static event_t *event_of(intptr_t h)
{
    return (h > EVENT_BASE && h < EVENT_BASE + 256 && events[h - EVENT_BASE].used) ? &events[h - EVENT_BASE] : NULL;
}

static void signal_event(intptr_t h)
{
    event_t *e = event_of(h);
    if (!e)
        return;
    pthread_mutex_lock(&e->lock);
    e->signaled = 1;
    pthread_cond_broadcast(&e->cond);
    pthread_mutex_unlock(&e->lock);
}

intptr_t CreateFile(const char *name, int32_t access, int32_t share, int32_t security, int32_t creation, int32_t flags, int32_t template_file)
{
    const char *dir = getenv("COMPORTS_DIR");
    const char *com;
    char path[1024];
    int fd;
    (void)access; (void)security; (void)creation; (void)flags; (void)template_file;
    if (!name || !(com = strstr(name, "COM"))) {
        errno = ERROR_FILE_NOT_FOUND;
        return -1;
    }
    snprintf(path, sizeof path, "%s/%s", dir && *dir ? dir : ".", com);
    fd = open(path, O_RDWR | O_NOCTTY);
    if (fd < 0 || fd >= 1024) {
        if (fd >= 0) close(fd);
        errno = ERROR_FILE_NOT_FOUND;
        return -1;
    }
    if (share == 0 && flock(fd, LOCK_EX | LOCK_NB) != 0) {
        close(fd);
        errno = ERROR_ACCESS_DENIED;
        return -1;
    }
    memset(&ports[fd], 0, sizeof ports[fd]);
    ports[fd].used = 1;
    ports[fd].dcb.DCBlength = sizeof(DCB);
    ports[fd].dcb.BaudRate = 9600;
    ports[fd].dcb.ByteSize = 8;
    return fd;
}

BOOL CloseHandle(intptr_t h)
{
    event_t *e = event_of(h);
    if (h == DISK_HANDLE)
        return 1;
    if (e) {
        pthread_mutex_destroy(&e->lock);
        pthread_cond_destroy(&e->cond);
        e->used = 0;
        return 1;
    }
    if (!port_of(h)) {
        errno = ERROR_INVALID_HANDLE;
        return 0;
    }
    ports[h].used = 0;
    close((int)h);
    return 1;
}

BOOL BuildCommDCB(const char *def, DCB *dcb)
{
    const char *p;
    if (!def || !dcb) {
        errno = ERROR_INVALID_PARAMETER;
        return 0;
    }
    if ((p = strstr(def, "baud="))) dcb->BaudRate = atoi(p + 5);
    if ((p = strstr(def, "data="))) dcb->ByteSize = (uint8_t)atoi(p + 5);
    if ((p = strstr(def, "stop="))) dcb->StopBits = strncmp(p + 5, "1.5", 3) == 0 ? 1 : (p[5] == '2' ? 2 : 0);
    if ((p = strstr(def, "parity="))) {
        const char *codes = "NOEMS", *c = strchr(codes, p[7]);
        if (!c || !p[7]) {
            errno = ERROR_INVALID_PARAMETER;
            return 0;
        }
        dcb->Parity = (uint8_t)(c - codes);
    }
    dcb->DCBlength = sizeof(DCB);
    return 1;
}

BOOL GetCommState(intptr_t h, DCB *dcb)
{
    port_t *p = port_of(h);
    if (!p || !dcb) {
        errno = ERROR_INVALID_HANDLE;
        return 0;
    }
    *dcb = p->dcb;
    return 1;
}

static speed_t speed_of(int32_t baud)
{
    switch (baud) {
    case 1200: return B1200;
    case 2400: return B2400;
    case 4800: return B4800;
    case 19200: return B19200;
    case 38400: return B38400;
    case 57600: return B57600;
    case 115200: return B115200;
    default: return B9600;
    }
}

BOOL SetCommState(intptr_t h, DCB *dcb)
{
    port_t *p = port_of(h);
    struct termios t;
    if (!p || !dcb || tcgetattr((int)h, &t) != 0) {
        errno = ERROR_INVALID_HANDLE;
        return 0;
    }
    cfmakeraw(&t);
    cfsetispeed(&t, speed_of(dcb->BaudRate));
    cfsetospeed(&t, speed_of(dcb->BaudRate));
    t.c_cflag &= ~(CSIZE | PARENB | PARODD | CSTOPB);
    t.c_cflag |= CLOCAL | CREAD | (dcb->ByteSize == 7 ? CS7 : dcb->ByteSize == 6 ? CS6 : dcb->ByteSize == 5 ? CS5 : CS8);
    if (dcb->Parity == 1) t.c_cflag |= PARENB | PARODD;
    if (dcb->Parity == 2) t.c_cflag |= PARENB;
    if (dcb->StopBits == 2) t.c_cflag |= CSTOPB;
    t.c_iflag &= ~(IXON | IXOFF);
    if (dcb->Bits1 & 0x100) t.c_iflag |= IXON;
    if (dcb->Bits1 & 0x200) t.c_iflag |= IXOFF;
    t.c_cc[VMIN] = 0;
    t.c_cc[VTIME] = 0;
    if (tcsetattr((int)h, TCSANOW, &t) != 0) {
        errno = ERROR_INVALID_PARAMETER;
        return 0;
    }
    p->dcb = *dcb;
    return 1;
}

BOOL SetupComm(intptr_t h, int32_t in_queue, int32_t out_queue)
{
    (void)in_queue; (void)out_queue;
    return port_of(h) != NULL;
}

BOOL SetCommTimeouts(intptr_t h, COMMTIMEOUTS *t)
{
    port_t *p = port_of(h);
    if (!p || !t)
        return 0;
    p->timeouts = *t;
    return 1;
}

BOOL GetCommTimeouts(intptr_t h, COMMTIMEOUTS *t)
{
    port_t *p = port_of(h);
    if (!p || !t)
        return 0;
    *t = p->timeouts;
    return 1;
}

BOOL ClearCommError(intptr_t h, int32_t *errors, COMSTAT *stat)
{
    int queued = 0, pending = 0;
    if (!port_of(h))
        return 0;
    ioctl((int)h, FIONREAD, &queued);
    ioctl((int)h, TIOCOUTQ, &pending);
    if (errors) *errors = 0;
    if (stat) {
        stat->fBitFields = 0;
        stat->cbInQue = queued;
        stat->cbOutQue = pending;
    }
    return 1;
}

BOOL PurgeComm(intptr_t h, int32_t flags)
{
    if (!port_of(h))
        return 0;
    if (flags & 0xA) tcflush((int)h, TCIFLUSH);
    if (flags & 0x5) tcflush((int)h, TCOFLUSH);
    return 1;
}

BOOL EscapeCommFunction(intptr_t h, int32_t func)
{
    int bits = (func == 3 || func == 4) ? TIOCM_RTS : TIOCM_DTR;
    if (!port_of(h))
        return 0;
    if (func == 8) return ioctl((int)h, TIOCSBRK) == 0;
    if (func == 9) return ioctl((int)h, TIOCCBRK) == 0;
    if (func >= 3 && func <= 6)
        ioctl((int)h, (func == 3 || func == 5) ? TIOCMBIS : TIOCMBIC, &bits); /* a pty has no modem lines */
    return 1;
}

BOOL SetCommBreak(intptr_t h) { return port_of(h) && ioctl((int)h, TIOCSBRK) == 0; }
BOOL ClearCommBreak(intptr_t h) { return port_of(h) && ioctl((int)h, TIOCCBRK) == 0; }

BOOL GetCommModemStatus(intptr_t h, int32_t *status)
{
    int bits = 0;
    if (!port_of(h) || !status)
        return 0;
    *status = 0;
    if (ioctl((int)h, TIOCMGET, &bits) == 0)
        *status = ((bits & TIOCM_CTS) ? 0x10 : 0) | ((bits & TIOCM_DSR) ? 0x20 : 0) |
                  ((bits & TIOCM_RI) ? 0x40 : 0) | ((bits & TIOCM_CD) ? 0x80 : 0);
    return 1;
}

BOOL GetDefaultCommConfig(const char *name, void *config, int32_t *size)
{
    const char *dir = getenv("COMPORTS_DIR");
    char path[1024];
    (void)config; (void)size;
    snprintf(path, sizeof path, "%s/%s", dir && *dir ? dir : ".", name ? name : "");
    return access(path, R_OK | W_OK) == 0;
}

BOOL SetCommMask(intptr_t h, int32_t mask)
{
    port_t *p = port_of(h);
    if (!p)
        return 0;
    p->mask = mask;
    return 1;
}

BOOL WaitCommEvent(intptr_t h, int32_t *mask, OVERLAPPED *ov)
{
    struct pollfd pfd;
    if (!port_of(h))
        return 0;
    pfd.fd = (int)h;
    pfd.events = POLLIN;
    if (poll(&pfd, 1, -1) < 0)
        return 0;
    if (mask) *mask = EV_RXCHAR;
    if (ov) signal_event(ov->hEvent);
    return 1;
}

static long now_ms(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return ts.tv_sec * 1000L + ts.tv_nsec / 1000000L;
}

BOOL WriteFile(intptr_t h, const uint8_t *buffer, int32_t count, int32_t *written, OVERLAPPED *ov)
{
    int32_t done = 0;
    if (!port_of(h)) {
        errno = ERROR_INVALID_HANDLE;
        return 0;
    }
    while (done < count) {
        ssize_t n = write((int)h, buffer + done, (size_t)(count - done));
        if (n < 0) {
            if (errno == EINTR) continue;
            return 0;
        }
        done += (int32_t)n;
    }
    if (written) *written = done;
    if (ov) {
        ov->InternalHigh = done;
        signal_event(ov->hEvent);
    }
    return 1;
}

BOOL ReadFile(intptr_t h, uint8_t *buffer, int32_t count, int32_t *read_count, OVERLAPPED *ov)
{
    port_t *p = port_of(h);
    int32_t done = 0;
    int first_wait;
    struct pollfd pfd;
    if (!p) {
        errno = ERROR_INVALID_HANDLE;
        return 0;
    }
    first_wait = p->timeouts.ReadTotalTimeoutConstant > 0 ? p->timeouts.ReadTotalTimeoutConstant : 500;
    if (p->timeouts.ReadIntervalTimeout == -1 && p->timeouts.ReadTotalTimeoutConstant == 0)
        first_wait = 0;
    pfd.fd = (int)h;
    pfd.events = POLLIN;
    while (done < count) {
        long start = now_ms();
        int r = poll(&pfd, 1, done == 0 ? first_wait : 50);
        ssize_t n;
        if (r < 0 && errno == EINTR) {
            if (done == 0) first_wait -= (int)(now_ms() - start);
            continue;
        }
        if (r <= 0)
            break;
        n = read((int)h, buffer + done, (size_t)(count - done));
        if (n <= 0)
            break;
        done += (int32_t)n;
    }
    if (read_count) *read_count = done;
    if (ov) {
        ov->InternalHigh = done;
        signal_event(ov->hEvent);
    }
    return 1;
}

BOOL GetOverlappedResult(intptr_t h, OVERLAPPED *ov, int32_t *transferred, BOOL wait)
{
    (void)h; (void)wait;
    if (!ov)
        return 0;
    if (transferred) *transferred = ov->InternalHigh;
    return 1;
}

intptr_t CreateEvent(void *attributes, int32_t manual, int32_t initial, const char *name)
{
    int i;
    (void)attributes; (void)name;
    for (i = 1; i < 256; i++)
        if (!events[i].used) {
            events[i].used = 1;
            events[i].manual = manual;
            events[i].signaled = initial;
            pthread_mutex_init(&events[i].lock, NULL);
            pthread_cond_init(&events[i].cond, NULL);
            return EVENT_BASE + i;
        }
    return 0;
}

BOOL SetEvent(intptr_t h)
{
    if (!event_of(h))
        return 0;
    signal_event(h);
    return 1;
}

int32_t WaitForSingleObject(intptr_t h, int32_t ms)
{
    event_t *e = event_of(h);
    struct timespec until;
    int r = 0;
    if (!e)
        return -1; /* WAIT_FAILED */
    clock_gettime(CLOCK_REALTIME, &until);
    if (ms >= 0) {
        until.tv_sec += ms / 1000;
        until.tv_nsec += (ms % 1000) * 1000000L;
        if (until.tv_nsec >= 1000000000L) { until.tv_sec++; until.tv_nsec -= 1000000000L; }
    }
    pthread_mutex_lock(&e->lock);
    while (!e->signaled && r == 0)
        r = ms < 0 ? pthread_cond_wait(&e->cond, &e->lock) : pthread_cond_timedwait(&e->cond, &e->lock, &until);
    if (e->signaled && !e->manual)
        e->signaled = 0;
    r = (r == 0) ? WAIT_OBJECT_0 : WAIT_TIMEOUT;
    pthread_mutex_unlock(&e->lock);
    return r;
}

/* ------------------------------------------------------------- kernel32 disk IDENTIFY ---- */

#define ERROR_INVALID_FUNCTION 1
#define DFP_RECEIVE_DRIVE_DATA 0x7C088
#define IDE_IDENTIFY_DEVICE 0xEC
#define SERIAL_LEN 20

/* The disk's serial (20 characters, space padded); 0 when there is none. */
static int disk_serial(char *serial)
{
    const char *name = getenv("DISK_SERIAL_FILE");
    char line[256];
    size_t n;
    FILE *f = fopen(name && *name ? name : "/etc/machine-id", "r");
    if (!f)
        return 0;
    if (!fgets(line, sizeof line, f))
        line[0] = 0;
    fclose(f);
    n = strcspn(line, "\r\n");
    if (n == 0)
        return 0;
    memset(serial, ' ', SERIAL_LEN);
    memcpy(serial, line, n < SERIAL_LEN ? n : SERIAL_LEN);
    return 1;
}

intptr_t CreateFileA(const char *name, int32_t access, int32_t share, int32_t security, int32_t creation, int32_t flags, int32_t template_file)
{
    char serial[SERIAL_LEN];
    if (name && (strstr(name, "PhysicalDrive0") || strstr(name, "Smartvsd"))) {
        if (!disk_serial(serial)) {
            errno = ERROR_FILE_NOT_FOUND;
            return -1;
        }
        return DISK_HANDLE;
    }
    return CreateFile(name, access, share, security, creation, flags, template_file);
}

/* SENDCMDINPARAMS: command register at byte 10, drive number at 12. SENDCMDOUTPARAMS: buffer
   size, 12-byte driver status, then the 512-byte IDENTIFY block (serial at its byte 20). */
BOOL DeviceIoControl(intptr_t h, int32_t code, const uint8_t *in, int32_t in_size, uint8_t *out, int32_t out_size,
                     int32_t *returned, void *overlapped)
{
    char serial[SERIAL_LEN];
    int i;
    (void)overlapped;
    if (returned)
        *returned = 0;
    if (h != DISK_HANDLE) {
        errno = ERROR_INVALID_HANDLE;
        return 0;
    }
    if (code != DFP_RECEIVE_DRIVE_DATA || !in || in_size < 13 || in[10] != IDE_IDENTIFY_DEVICE || in[12] != 0) {
        errno = ERROR_INVALID_FUNCTION;
        return 0;
    }
    if (!out || out_size < 16 + 20 + SERIAL_LEN) {
        errno = ERROR_INVALID_PARAMETER;
        return 0;
    }
    if (!disk_serial(serial)) {
        errno = ERROR_FILE_NOT_FOUND;
        return 0;
    }
    memset(out, 0, out_size);
    *(int32_t *)out = 512;
    for (i = 0; i < SERIAL_LEN; i++)
        out[16 + 20 + (i ^ 1)] = (uint8_t)serial[i];
    if (returned)
        *returned = out_size < 16 + 512 ? out_size : 16 + 512;
    return 1;
}
