/* Stand-in for PComm.dll, the serial port library (ValriTec/PComm.vb), built as
 * libPComm.so; Mono loads it for `Lib "PComm.dll"` from the program's folder. Only what
 * ManageCard.iLanLock_Comm_Test and iLanLock_Comm_ReadData call: sio_open, sio_close, sio_ioctl,
 * sio_flowctrl, sio_DTR, sio_RTS, sio_getbaud, sio_SetWriteTimeouts, sio_cnt_irq, sio_putch,
 * sio_write, sio_read. Written from those callers, not from the library.
 *
 * Behind every port sits a stand-in room board with a card reader. A frame written to the port
 *   55, address, n, n payload bytes, XOR of the payload
 * whose payload starts with CE (read card; ManageCard sends 55 00 02 CE 00 CE) is answered, after
 * the time the bytes take on the line at 9600 baud, from a thread of its own: the reply is queued
 * for sio_read and the callback registered with sio_cnt_irq is called. The reply carries the card
 * held to the board, as ManageCard parses it:
 *   4-byte card: 55 address 0A CE c0 c1 c2 c3 00 00 00 00 X            (13 bytes, card in 4-7)
 *   8-byte card: 55 address 0D c0 .. c7 CE 00 00 00 X                  (16 bytes, card in 3-10)
 * X is the XOR of the bytes after the length byte. The card number is TORVIRIO_BOARD_CARD (8 or 16
 * hex digits) or, when that is unset, the serial of the card on the encoder stand-in (TORVIRIO_CARD
 * or card.txt beside this library, see card.c). No card, a malformed frame or another command: no
 * reply.
 *
 * Return codes: 0 done (sio_read, sio_putch and sio_write: the byte count; sio_getbaud: 9600, the
 * stand-in's line rate, whatever code sio_ioctl was given), -1 the port is out of range (1 to 255)
 * or not open, -2 a bad argument. */
#include "card.h"

#include <pthread.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

#define MAX_PORT 255
#define LINE_RATE 9600
#define BAD_PORT (-1)
#define BAD_ARG (-2)

typedef void (*irq_func)(int port);

struct port {
    int open;
    unsigned char tx[64];
    int tx_len;
    unsigned char rx[512];
    int rx_len;
    irq_func irq;
    int irq_count;
    int answering;
    pthread_t answer;
};

/* One reply on its way back from the board. */
struct answer {
    int port;
    unsigned char reply[32];
    int len;
    int delay_ms;
};

static struct port ports[MAX_PORT + 1];
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;

int sio_open(int Port);

static struct port *open_port(int Port)
{
    if (Port < 1 || Port > MAX_PORT || !ports[Port].open) return NULL;
    return &ports[Port];
}

/* The card held to the board, as bytes; 0 when there is none. */
static int board_card(unsigned char *out)
{
    char text[17], path[4096];
    const char *v = getenv("TORVIRIO_BOARD_CARD");
    struct card c;
    size_t n;
    int i;

    if (v != NULL && v[0] != '\0') {
        n = strlen(v);
        if ((n != 8 && n != 16) || !hex_ok(v, n)) return 0;
        memcpy(text, v, n + 1);
    } else {
        if (card_path(path, sizeof path, "TORVIRIO_CARD", "card.txt", (const void *)&sio_open) != 0) return 0;
        if (card_load(path, &c) != 1) return 0;
        n = strlen(c.serial) <= 8 ? 8 : 16;
        memset(text, '0', n - strlen(c.serial));
        strcpy(text + n - strlen(c.serial), c.serial);
    }
    for (i = 0; i < (int)n / 2; i++) out[i] = (unsigned char)(hex_val(text[2 * i]) * 16 + hex_val(text[2 * i + 1]));
    return (int)n / 2;
}

static void *answer_thread(void *arg)
{
    struct answer *a = arg;
    struct port *p = &ports[a->port];
    struct timespec ts;
    irq_func irq;
    int fire;

    ts.tv_sec = a->delay_ms / 1000;
    ts.tv_nsec = (long)(a->delay_ms % 1000) * 1000000L;
    nanosleep(&ts, NULL);
    pthread_mutex_lock(&lock);
    if (p->rx_len + a->len <= (int)sizeof p->rx) {
        memcpy(p->rx + p->rx_len, a->reply, a->len);
        p->rx_len += a->len;
    }
    irq = p->irq;
    fire = irq != NULL && p->rx_len >= p->irq_count;
    pthread_mutex_unlock(&lock);
    if (fire) irq(a->port);
    free(a);
    return NULL;
}

/* Called with the lock held once a whole frame is in p->tx: builds the board's reply in a. */
static int board_reply(const struct port *p, struct answer *a)
{
    unsigned char card[8], x = 0;
    unsigned char *r = a->reply;
    int n = p->tx[2], i, len, k;

    for (i = 0; i < n; i++) x ^= p->tx[3 + i];
    if (n < 1 || x != p->tx[3 + n] || p->tx[3] != 0xCE) return 0;
    if ((k = board_card(card)) == 0) return 0;
    r[0] = 0x55;
    r[1] = p->tx[1];
    if (k == 4) {
        len = 13;
        r[3] = 0xCE;
        memcpy(r + 4, card, 4);
        memset(r + 8, 0, 4);
    } else {
        len = 16;
        memcpy(r + 3, card, 8);
        r[11] = 0xCE;
        memset(r + 12, 0, 3);
    }
    r[2] = (unsigned char)(len - 3);
    for (x = 0, i = 3; i < len - 1; i++) x ^= r[i];
    r[len - 1] = x;
    a->len = len;
    a->delay_ms = (p->tx_len + len) * 10 * 1000 / LINE_RATE + 1;
    return 1;
}

/* Takes one byte off the line; 1 when it completed a frame the board answers (the reply in a). */
static int feed(struct port *p, unsigned char b, struct answer *a)
{
    int r;
    if (p->tx_len == 0 && b != 0x55) return 0;
    if (p->tx_len == (int)sizeof p->tx) p->tx_len = 0;
    p->tx[p->tx_len++] = b;
    if (p->tx_len < 3 || p->tx_len < 3 + p->tx[2] + 1) return 0;
    r = board_reply(p, a);
    p->tx_len = 0;
    return r;
}

static int send_bytes(int Port, const unsigned char *buf, int length)
{
    struct port *p;
    struct answer a, *job;
    pthread_t previous;
    int i, answer, waiting;

    if (buf == NULL || length < 0) return BAD_ARG;
    for (i = 0; i < length; i++) {
        pthread_mutex_lock(&lock);
        if ((p = open_port(Port)) == NULL) { pthread_mutex_unlock(&lock); return BAD_PORT; }
        answer = feed(p, buf[i], &a);
        waiting = answer && p->answering;
        previous = p->answer;
        if (waiting) p->answering = 0;
        pthread_mutex_unlock(&lock);
        if (!answer) continue;
        if (waiting) pthread_join(previous, NULL);
        if ((job = malloc(sizeof *job)) == NULL) continue;
        *job = a;
        job->port = Port;
        pthread_mutex_lock(&lock);
        p->answering = pthread_create(&p->answer, NULL, answer_thread, job) == 0;
        if (!p->answering) free(job);
        pthread_mutex_unlock(&lock);
    }
    return length;
}

int sio_open(int Port)
{
    if (Port < 1 || Port > MAX_PORT) return BAD_PORT;
    pthread_mutex_lock(&lock);
    if (!ports[Port].open) {
        memset(&ports[Port], 0, sizeof ports[Port]);
        ports[Port].open = 1;
    }
    pthread_mutex_unlock(&lock);
    return 0;
}

/* Waits for an answer still on its way, then forgets the port. */
int sio_close(int Port)
{
    struct port *p;
    pthread_t t;
    int waiting;

    pthread_mutex_lock(&lock);
    p = open_port(Port);
    waiting = p != NULL && p->answering;
    if (p != NULL) { t = p->answer; p->answering = 0; }
    pthread_mutex_unlock(&lock);
    if (p == NULL) return BAD_PORT;
    if (waiting) pthread_join(t, NULL);
    pthread_mutex_lock(&lock);
    memset(p, 0, sizeof *p);
    pthread_mutex_unlock(&lock);
    return 0;
}

static int check_port(int Port)
{
    int r;
    pthread_mutex_lock(&lock);
    r = open_port(Port) != NULL ? 0 : BAD_PORT;
    pthread_mutex_unlock(&lock);
    return r;
}

int sio_ioctl(int Port, int baud, int mode) { (void)baud; (void)mode; return check_port(Port); }
int sio_flowctrl(int Port, int mode) { (void)mode; return check_port(Port); }
int sio_DTR(int Port, int mode) { (void)mode; return check_port(Port); }
int sio_RTS(int Port, int mode) { (void)mode; return check_port(Port); }
int sio_SetWriteTimeouts(int Port, int timeouts) { (void)timeouts; return check_port(Port); }
int sio_getbaud(int Port) { return check_port(Port) == 0 ? LINE_RATE : BAD_PORT; }

/* Registers func, called when at least count bytes wait to be read; NULL removes it. */
int sio_cnt_irq(int Port, irq_func func, int count)
{
    struct port *p;
    if (count < 1) return BAD_ARG;
    pthread_mutex_lock(&lock);
    if ((p = open_port(Port)) != NULL) { p->irq = func; p->irq_count = count; }
    pthread_mutex_unlock(&lock);
    return p != NULL ? 0 : BAD_PORT;
}

int sio_putch(int Port, int Term)
{
    unsigned char b = (unsigned char)Term;
    return send_bytes(Port, &b, 1);
}

int sio_write(int Port, unsigned char *buf, int length)
{
    return send_bytes(Port, buf, length);
}

/* Moves up to length waiting bytes into buf; 0 when none wait. */
int sio_read(int Port, unsigned char *buf, int length)
{
    struct port *p;
    int n;
    if (buf == NULL || length < 0) return BAD_ARG;
    pthread_mutex_lock(&lock);
    if ((p = open_port(Port)) == NULL) { pthread_mutex_unlock(&lock); return BAD_PORT; }
    n = p->rx_len < length ? p->rx_len : length;
    memcpy(buf, p->rx, n);
    memmove(p->rx, p->rx + n, p->rx_len - n);
    p->rx_len -= n;
    pthread_mutex_unlock(&lock);
    return n;
}
