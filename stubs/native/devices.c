/*
 * devices.c - stand-in for the device DLLs the till's device library (LibreriaRegistratori) calls
 * through P/Invoke: CCC.dll (SafePay cash recycler), CeFdll.dll (CUSTOM fiscal printers),
 * winscard.dll (PC/SC card readers) and the kernel32 serial-port calls of the GQ8 card reader.
 * Under Mono, LibreriaRegistratori.dll.config maps those DLL names to libdevices.so (<dllmap>).
 * It does what Linux can and answers as a PC without the device would:
 *   - CCC_*: a PC with no recycler attached. ProtocolSelect checks and keeps the connection string;
 *     ProtocolStart finds no recycler (CCC_E_NODEVICE) and every session call fails with
 *     CCC_E_NOTSTARTED; CCC_Message tells the state.
 *   - VbCEF*: no CUSTOM printer on the serial ports; VbCEFOpenEth connects to host:port over TCP
 *     (a network printer) and VbCEFWrite sends the command text there.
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

static char ccc_connection[512];
static char ccc_message[256] = "Protocollo non selezionato";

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

int32_t CCC_ProtocolStartV(int16_t major, int16_t minor)
{
    if (!ccc_connection[0])
        return CCC_E_PARAM;
    snprintf(ccc_message, sizeof ccc_message, "Nessun SafePay collegato (%s, v%d.%d)", ccc_connection, major, minor);
    return CCC_E_NODEVICE;
}

int32_t CCC_ProtocolStop(void) { return CCC_OK; }
void CCC_LoggingStart(uint8_t level, const char *file) { (void)level; (void)file; }
void CCC_LoggingStop(void) {}

int32_t CCC_Message(char *buf)
{
    if (buf)
        strcpy(buf, ccc_message);
    return CCC_OK;
}

#define CCC_SESSION(name, params) int32_t name params { return CCC_E_NOTSTARTED; }
CCC_SESSION(CCC_LogIn, (const char *op, const char *dt))
CCC_SESSION(CCC_LogOut, (void))
CCC_SESSION(CCC_Deposit, (int32_t *amount))
CCC_SESSION(CCC_GetDeposit, (int32_t *amount, uint8_t type, char *cnt, char *iso))
CCC_SESSION(CCC_Dispense, (int32_t *amount, uint8_t type, char *cnt, char *iso, uint8_t mode))
CCC_SESSION(CCC_Status, (int32_t *status))
CCC_SESSION(CCC_FullStatus, (int32_t *status))
CCC_SESSION(CCC_EmptyStatus, (int32_t *status))
CCC_SESSION(CCC_OpenCover, (uint8_t cover))
CCC_SESSION(CCC_NoteTransfer, (uint8_t cassette, int16_t mode))
CCC_SESSION(CCC_SetCassetteState, (uint8_t cassette, uint8_t state))
CCC_SESSION(CCC_GetCurrencyInfo, (char *support, char *accept))
CCC_SESSION(CCC_GetCurrencyUnitInfo, (const char *iso, char *support, char *accept))
CCC_SESSION(CCC_GetCashCount, (char *iso, char *cnt))
CCC_SESSION(SP_Deposit, (int32_t *amount, char *cnt, char *iso))

/* ------------------------------------------------------------- CeFdll.dll (CUSTOM) ---- */

static int cef_socket = -1;

int32_t VbCEFOpen(int32_t com, int32_t baud, uint8_t parity, uint8_t data, uint8_t stop, uint8_t flow, int32_t *syserr)
{
    (void)com; (void)baud; (void)parity; (void)data; (void)stop; (void)flow;
    if (syserr)
        *syserr = 2; /* ERROR_FILE_NOT_FOUND: no CUSTOM printer on that port */
    return 1;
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
