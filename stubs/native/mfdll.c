/* Stand-in for MFDLL.dll, the MIF103 / T555703 card encoder library (ValriTec/DLLMF103.vb),
 * built as libMFDLL.so; Mono loads it for `Lib "MFDLL.dll"` from the program's folder.
 * Written from its callers in ValriTec (ManageCard.iMIF103_*, iT555703_*), not from the device.
 *
 * The encoder answers unless TORVIRIO_ENCODER is "off" (then InitMachine fails, as with the encoder
 * unplugged); the card on it is the file named by TORVIRIO_CARD, or card.txt beside this library
 * (format in card.c). No file: no card.
 *
 * Addresses: `thesector` of ReadData/IssueData is the first block (the callers pass sector * 4),
 * `count` the number of 16-byte blocks, and CData holds 32 hex characters per block. A block never
 * written reads as zeros.
 *
 * Passwords are 12 or 24 hex digits; the first 12 are the sector key. A sector never issued opens
 * with any password; IssueData sets the key of each sector it writes to its password, and from then
 * on that sector opens only with it. InitS70 and ClearCard take no password and use the machine
 * password (SetMachinePassword; FFFFFFFFFFFF until set).
 *
 * Return codes, as DLLMF103.MIF103_CheckErr reads them: 0 done, 1 failed (encoder not initialised,
 * block outside the card, data too short or not hex, buffer too short, file error), 2 password
 * length, 3 wrong password, 4 no card. */
#include "card.h"

#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define OK 0
#define FAILED 1
#define PWD_LENGTH 2
#define PWD_WRONG 3
#define NO_CARD 4

static int machine_ready;
static char machine_key[CARD_KEY_CHARS + 1] = "FFFFFFFFFFFF";

int InitMachine(void);

static int open_card(char *path, size_t n, struct card *c)
{
    int r;
    if (card_path(path, n, "TORVIRIO_CARD", "card.txt", (const void *)&InitMachine) != 0) return FAILED;
    r = card_load(path, c);
    if (r == 0) return NO_CARD;
    return r < 0 ? FAILED : OK;
}

/* The key part of a password, upper-cased into key; PWD_LENGTH when it is not 12 or 24 hex digits. */
static int password_key(const char *pwd, char *key)
{
    size_t n = pwd ? strlen(pwd) : 0;
    int i;
    if ((n != 12 && n != 24) || !hex_ok(pwd, n)) return PWD_LENGTH;
    for (i = 0; i < CARD_KEY_CHARS; i++) key[i] = pwd[i] >= 'a' ? pwd[i] - 32 : pwd[i];
    key[CARD_KEY_CHARS] = '\0';
    return OK;
}

/* OK when every sector the blocks touch opens with key. */
static int sectors_open(const struct card *c, int first, int count, const char *key)
{
    int b, s;
    for (b = first; b < first + count; b++) {
        s = card_sector_of(c, b);
        if (c->key[s][0] && strcmp(c->key[s], key) != 0) return PWD_WRONG;
    }
    return OK;
}

int InitMachine(void)
{
    const char *v = getenv("TORVIRIO_ENCODER");
    machine_ready = v == NULL || strcmp(v, "off") != 0;
    return machine_ready ? OK : FAILED;
}

int CheckMachine(void)
{
    return machine_ready ? OK : FAILED;
}

int Beep(int time)
{
    (void)time;
    return machine_ready ? OK : FAILED;
}

int SetMachinePassword(char *pwd)
{
    char key[CARD_KEY_CHARS + 1];
    if (!machine_ready) return FAILED;
    if (password_key(pwd, key) != OK) return PWD_LENGTH;
    memcpy(machine_key, key, sizeof key);
    return OK;
}

/* Gives the card's number, the first 8 hex digits of its serial, as the unsigned 32-bit number
 * CardNo points to (int GetCardNo(unsigned long *CardNo) on the device's 32-bit Windows). */
int GetCardNo(unsigned int *CardNo)
{
    char path[4096], head[9];
    struct card c;
    int r;
    if (!machine_ready || CardNo == NULL) return FAILED;
    if ((r = open_card(path, sizeof path, &c)) != OK) return r;
    snprintf(head, sizeof head, "%s", c.serial);
    *CardNo = (unsigned int)strtoul(head, NULL, 16);
    return OK;
}

int ReadData(char *CData, char *password, int thesector, int count)
{
    static const char digits[] = "0123456789ABCDEF";
    char path[4096], key[CARD_KEY_CHARS + 1];
    struct card c;
    int r, b, i;
    char *p;

    if (!machine_ready || CData == NULL) return FAILED;
    if ((r = open_card(path, sizeof path, &c)) != OK) return r;
    if (password_key(password, key) != OK) return PWD_LENGTH;
    if (count < 1 || thesector < 0 || thesector + count > c.blocks) return FAILED;
    if (strlen(CData) < (size_t)count * 2 * CARD_BLOCK_BYTES) return FAILED;
    if ((r = sectors_open(&c, thesector, count, key)) != OK) return r;
    p = CData;
    for (b = thesector; b < thesector + count; b++)
        for (i = 0; i < CARD_BLOCK_BYTES; i++) {
            *p++ = digits[c.data[b][i] >> 4];
            *p++ = digits[c.data[b][i] & 15];
        }
    return OK;
}

int IssueData(char *CData, char *password, int thesector, int count)
{
    char path[4096], key[CARD_KEY_CHARS + 1];
    struct card c;
    int r, b, i;
    const char *p;

    if (!machine_ready || CData == NULL) return FAILED;
    if ((r = open_card(path, sizeof path, &c)) != OK) return r;
    if (password_key(password, key) != OK) return PWD_LENGTH;
    if (count < 1 || thesector < 0 || thesector + count > c.blocks) return FAILED;
    if (!hex_ok(CData, (size_t)count * 2 * CARD_BLOCK_BYTES)) return FAILED;
    if ((r = sectors_open(&c, thesector, count, key)) != OK) return r;
    p = CData;
    for (b = thesector; b < thesector + count; b++) {
        for (i = 0; i < CARD_BLOCK_BYTES; i++, p += 2)
            c.data[b][i] = (unsigned char)(hex_val(p[0]) * 16 + hex_val(p[1]));
        c.written[b] = 1;
        memcpy(c.key[card_sector_of(&c, b)], key, sizeof key);
    }
    return card_save(path, &c) == 0 ? OK : FAILED;
}

/* Blanks one sector's blocks, block 0 of the card excepted. */
static void blank_sector(struct card *c, int sector)
{
    int b, first = card_first_block(sector);
    for (b = first; b < first + card_sector_blocks(sector); b++)
        if (b != 0) {
            memset(c->data[b], 0, CARD_BLOCK_BYTES);
            c->written[b] = 0;
        }
}

/* Readies a 4 KB (S70) card for records: blanks sectors 1 to 39. */
int InitS70(void)
{
    char path[4096];
    struct card c;
    int r, s;

    if (!machine_ready) return FAILED;
    if ((r = open_card(path, sizeof path, &c)) != OK) return r;
    if (c.blocks != CARD_MAX_BLOCKS) return FAILED;
    for (s = 1; s < card_sectors(&c); s++)
        if ((r = sectors_open(&c, card_first_block(s), 1, machine_key)) != OK) return r;
    for (s = 1; s < card_sectors(&c); s++) blank_sector(&c, s);
    return card_save(path, &c) == 0 ? OK : FAILED;
}

/* Blanks one sector (0 to 39; the number is a sector, not a block). */
int ClearCard(int sector)
{
    char path[4096];
    struct card c;
    int r;

    if (!machine_ready) return FAILED;
    if ((r = open_card(path, sizeof path, &c)) != OK) return r;
    if (sector < 0 || sector >= card_sectors(&c)) return FAILED;
    if ((r = sectors_open(&c, card_first_block(sector), 1, machine_key)) != OK) return r;
    blank_sector(&c, sector);
    return card_save(path, &c) == 0 ? OK : FAILED;
}
