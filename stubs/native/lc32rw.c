/* Stand-in for LC32RW.dll, the MeiGao card encoder library (ValriTec/DLLMeiGao.vb), built
 * as libLC32RW.so; Mono loads it for `Lib "LC32RW.dll"` from the program's folder.
 * Written from its callers (ManageCard.iMeiGao_*, reached from the ZendaDor control), not from the
 * device.
 *
 * The card on this encoder is the file named by TORVIRIO_MEIGAO_CARD, or meigao-card.txt beside
 * this library (format in card.c); no file: no card. Its image is 96 bytes, blocks 0 to 5 of the
 * file, handed over as 192 hex characters; a card never written reads as 192 zeros.
 *
 * Return codes (the callers only test for 0): 0 done, 1 port not open or file error, 2 no card,
 * 3 bad data (the image is not 192 hex characters, the buffer is shorter) or bad password (the
 * password must be digits, as ZendaDor's comment says). */
#include "card.h"

#include <string.h>

#define OK 0
#define FAILED 1
#define NO_CARD 2
#define BAD_DATA 3

#define IMAGE_BLOCKS 6
#define IMAGE_CHARS (IMAGE_BLOCKS * 2 * CARD_BLOCK_BYTES)

static int port_open;

int init_com(int com);

static int open_card(char *path, size_t n, struct card *c)
{
    int r;
    if (!port_open) return FAILED;
    if (card_path(path, n, "TORVIRIO_MEIGAO_CARD", "meigao-card.txt", (const void *)&init_com) != 0) return FAILED;
    r = card_load(path, c);
    if (r == 0) return NO_CARD;
    return r < 0 ? FAILED : OK;
}

/* Opens serial port com (ManageCard passes its PortID). */
int init_com(int com)
{
    if (com < 0) return FAILED;
    port_open = 1;
    return OK;
}

int close_com(void)
{
    port_open = 0;
    return OK;
}

/* Chooses the card type (ManageCard passes &H2A); the stand-in has one kind of card and accepts any. */
int sele_card(int ncardtype)
{
    if (!port_open) return FAILED;
    (void)ncardtype;
    return OK;
}

/* Reads the card image into buffer1 as 192 hex characters. */
int mscarddata(char *buffer1)
{
    static const char digits[] = "0123456789ABCDEF";
    char path[4096];
    struct card c;
    int r, b, i;
    char *p = buffer1;

    if ((r = open_card(path, sizeof path, &c)) != OK) return r;
    if (buffer1 == NULL || strlen(buffer1) < IMAGE_CHARS) return BAD_DATA;
    for (b = 0; b < IMAGE_BLOCKS; b++)
        for (i = 0; i < CARD_BLOCK_BYTES; i++) {
            *p++ = digits[c.data[b][i] >> 4];
            *p++ = digits[c.data[b][i] & 15];
        }
    return OK;
}

/* Writes a guest card: buffer1 is the whole 192-hex-character image, PWD the card password. */
int msguestcard(char *buffer1, char *PWD)
{
    char path[4096];
    struct card c;
    int r, b, i;
    const char *p = buffer1;

    if ((r = open_card(path, sizeof path, &c)) != OK) return r;
    if (buffer1 == NULL || strlen(buffer1) != IMAGE_CHARS || !hex_ok(buffer1, IMAGE_CHARS)) return BAD_DATA;
    if (PWD == NULL || PWD[0] == '\0' || strspn(PWD, "0123456789") != strlen(PWD)) return BAD_DATA;
    for (b = 0; b < IMAGE_BLOCKS; b++) {
        for (i = 0; i < CARD_BLOCK_BYTES; i++, p += 2)
            c.data[b][i] = (unsigned char)(hex_val(p[0]) * 16 + hex_val(p[1]));
        c.written[b] = 1;
    }
    return card_save(path, &c) == 0 ? OK : FAILED;
}
