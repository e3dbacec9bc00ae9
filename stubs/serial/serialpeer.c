/*
 * serialpeer.c - stand-in for a device on a serial port: it opens a pseudo-terminal, links its
 * slave side at the path the driver opens as its COM port (e.g. ./COM3 or $COMPORTS_DIR/COM7),
 * appends every byte the driver sends to <link>.log, and answers as the device would:
 *   serialpeer echo <link>                 printers and displays that check each command by its
 *                                          echo (FLUSSO = 3): every byte is sent back as received
 *   serialpeer gq8 <link> <card> <cents>   the GQ8 stored-value card reader: a poll frame is
 *                                          answered with the card held (8-character code, value
 *                                          in cents) or, with card "-", with "card removed"; a
 *                                          load/debit frame changes the value and is confirmed
 *   serialpeer photoeuro3 <link> <note>... the PhotoEuro3 banknote reader: each SIGUSR1 is the next
 *                                          note of the list put into the reader, which sends its
 *                                          value as a line ("20\n"); it sends nothing else
 * It runs until killed (the link is removed on SIGTERM/SIGINT).
 * Built by stubs/native/devices.targets (gcc) as stubs/serial/bin/serialpeer.
 */
#define _XOPEN_SOURCE 600
#define _DEFAULT_SOURCE
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <signal.h>
#include <fcntl.h>
#include <unistd.h>
#include <termios.h>

static const char *link_path;
static volatile sig_atomic_t notes_in;

static void note(int sig)
{
    (void)sig;
    notes_in++;
}

static void stop(int sig)
{
    (void)sig;
    unlink(link_path);
    _exit(0);
}

static void frame(int fd, const char *body)
{
    /* ACK, address "FF", STX, body, ETX, XOR checksum, CR */
    unsigned char out[128];
    size_t n = 0, i;
    unsigned char chk = 0;
    out[n++] = 0x06;
    out[n++] = 'F';
    out[n++] = 'F';
    out[n++] = 0x02;
    for (i = 0; body[i] && n < sizeof out - 3; i++)
        out[n++] = (unsigned char)body[i];
    out[n++] = 0x03;
    for (i = 0; i < n; i++)
        chk ^= out[i];
    out[n++] = chk;
    out[n++] = 0x0D;
    if (write(fd, out, n) < 0)
        perror("write");
}

int main(int argc, char **argv)
{
    int master, slave, gq8, photo, next_note = 3;
    char logname[1024], card[16] = "-";
    long cents = 0;
    unsigned char buf[256], line[256];
    size_t len = 0;
    FILE *log;
    struct termios t;

    if (argc < 3 || (strcmp(argv[1], "echo") && strcmp(argv[1], "gq8") && strcmp(argv[1], "photoeuro3"))) {
        fprintf(stderr, "usage: serialpeer echo|gq8|photoeuro3 <link> [card cents | note...]\n");
        return 2;
    }
    gq8 = strcmp(argv[1], "gq8") == 0;
    photo = strcmp(argv[1], "photoeuro3") == 0;
    link_path = argv[2];
    if (gq8 && argc >= 5) {
        snprintf(card, sizeof card, "%.8s", argv[3]);
        cents = atol(argv[4]);
    }
    master = posix_openpt(O_RDWR | O_NOCTTY);
    if (master < 0 || grantpt(master) || unlockpt(master)) {
        perror("pty");
        return 1;
    }
    /* The slave stays open here too, so the driver may open and close it at will. */
    slave = open(ptsname(master), O_RDWR | O_NOCTTY);
    if (slave >= 0 && tcgetattr(slave, &t) == 0) {
        cfmakeraw(&t);
        tcsetattr(slave, TCSANOW, &t);
    }
    unlink(link_path);
    if (symlink(ptsname(master), link_path)) {
        perror("symlink");
        return 1;
    }
    signal(SIGTERM, stop);
    signal(SIGINT, stop);
    if (photo) {
        /* the wait for data is polled, so a note is sent within 20 ms */
        struct sigaction sa;
        fcntl(master, F_SETFL, fcntl(master, F_GETFL) | O_NONBLOCK);
        memset(&sa, 0, sizeof sa);
        sa.sa_handler = note;
        sigaction(SIGUSR1, &sa, NULL);
    }
    snprintf(logname, sizeof logname, "%s.log", link_path);
    log = fopen(logname, "ab");
    setvbuf(stdout, NULL, _IONBF, 0);
    printf("ready %s\n", ptsname(master));

    for (;;) {
        ssize_t n, i;
        while (photo && notes_in > 0 && next_note < argc) {
            char value[32];
            int len_v = snprintf(value, sizeof value, "%s\n", argv[next_note++]);
            notes_in--;
            if (write(master, value, (size_t)len_v) < 0)
                perror("write");
        }
        n = read(master, buf, sizeof buf);
        if (n <= 0) {
            usleep(20000);
            continue;
        }
        if (log) {
            fwrite(buf, 1, (size_t)n, log);
            fflush(log);
        }
        if (photo)
            continue;
        if (!gq8) {
            if (write(master, buf, (size_t)n) < 0)
                perror("write");
            continue;
        }
        for (i = 0; i < n; i++) {
            if (len < sizeof line)
                line[len++] = buf[i];
            if (buf[i] != 0x0D)
                continue;
            if (len >= 9 && line[4] == '5' && line[5] == '2') {
                /* poll: card held, or card removed */
                char body[64];
                if (strcmp(card, "-") == 0)
                    snprintf(body, sizeof body, "5201");
                else
                    snprintf(body, sizeof body, "5203%-8.8s00%04lX000000000000000000", card, cents & 0xFFFF);
                frame(master, body);
            } else if (len >= 15 && line[4] == '5' && line[5] == '3' && line[6] == '0') {
                /* load ('0') or debit ('1') of four hex digits */
                char hex[5];
                long amount;
                memcpy(hex, line + 8, 4);
                hex[4] = 0;
                amount = strtol(hex, NULL, 16);
                cents += line[7] == '0' ? amount : -amount;
                frame(master, line[7] == '0' ? "5300" : "530A");
            }
            len = 0;
        }
    }
}
