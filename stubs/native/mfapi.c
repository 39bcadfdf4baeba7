/* Stand-in for MF_API.dll, the T5557 encoder library (ValriTec/DLLFunction.vb), built as
 * libMF_API.so; Mono loads it for `Lib "MF_API.dll"` from the program's folder.
 * Written from its callers in ValriTec (ManageCard.iT5557_*), not from the device.
 *
 * The encoder answers on any port "COMn" unless TORVIRIO_ENCODER is "off" (then MF_InitComm fails,
 * as with the encoder unplugged). The card on it is the card file of the other encoders (card.c):
 * TORVIRIO_CARD, or card.txt beside this library; no file: no card. The card is addressed in 4-byte
 * blocks, block n being bytes 4n to 4n + 3 of the file's blocks; a block never written reads as
 * zeros. T5557_ReadCard and T5557_WriteCard move the 24-byte key record (ManageCard's Keys) in
 * blocks 1 to 6; EM4150_ReadBlock and EM4150_WriteBlock one block of 0 to 31. The device address
 * is not checked (ManageCard passes DeviceAddr, and 0).
 *
 * Return codes (the callers only test for 0): 0 done, 1 port not open, RF field off or bad
 * argument, 2 no card, 3 card file error. */
#include "card.h"

#include <stdlib.h>
#include <string.h>

#define OK 0
#define FAILED 1
#define NO_CARD 2
#define FILE_ERROR 3

#define RECORD_BLOCK 1
#define RECORD_BYTES 24
#define EM4150_BLOCKS 32

static int port_open;
static int rf_on;

int MF_InitComm(char *CommPort, int Baud);

/* Loads the card for a card call: the port open, the RF field on. */
static int open_card(char *path, size_t n, struct card *c)
{
    int r;
    if (!port_open || !rf_on) return FAILED;
    if (card_path(path, n, "TORVIRIO_CARD", "card.txt", (const void *)&MF_InitComm) != 0) return FILE_ERROR;
    r = card_load(path, c);
    if (r == 0) return NO_CARD;
    return r < 0 ? FILE_ERROR : OK;
}

/* Moves n bytes at 4-byte block `block` between the card and buf; saves the card after a put. */
static int card_io(int block, unsigned char *buf, int n, int put)
{
    char path[4096];
    struct card c;
    int r;
    if (buf == NULL) return FAILED;
    if ((r = open_card(path, sizeof path, &c)) != OK) return r;
    if (card_bytes(&c, block * 4, buf, n, put) != 0) return FAILED;
    if (put && card_save(path, &c) != 0) return FILE_ERROR;
    return OK;
}

int MF_InitComm(char *CommPort, int Baud)
{
    const char *v = getenv("TORVIRIO_ENCODER");
    if (v != NULL && strcmp(v, "off") == 0) return FAILED;
    if (CommPort == NULL || strncmp(CommPort, "COM", 3) != 0 || atoi(CommPort + 3) < 1 || Baud <= 0) return FAILED;
    port_open = 1;
    rf_on = 0;
    return OK;
}

int MF_ExitComm(void)
{
    if (!port_open) return FAILED;
    port_open = rf_on = 0;
    return OK;
}

/* Writes the version text into ver, cut to the length the caller's buffer has (ManageCard passes ""). */
int ML_GetDevice_Ver(int DeviceAddr, char *ver)
{
    static const char version[] = "T5557 stand-in 1.0";
    size_t room;
    (void)DeviceAddr;
    if (!port_open) return FAILED;
    if (ver != NULL) {
        room = strlen(ver);
        memcpy(ver, version, room < strlen(version) ? room : strlen(version));
    }
    return OK;
}

/* rfmode 0 turns the RF field off; 1 and 2 turn it on. */
int ML_ControlRF(int DeviceAddr, int rfmode)
{
    (void)DeviceAddr;
    if (!port_open || rfmode < 0 || rfmode > 2) return FAILED;
    rf_on = rfmode != 0;
    return OK;
}

int ML_ControlBeep(int DeviceAddr, int BeepCnt)
{
    (void)DeviceAddr;
    return port_open && BeepCnt >= 0 ? OK : FAILED;
}

int T5557_ReadCard(int DeviceAddr, unsigned char *keyinfo)
{
    (void)DeviceAddr;
    return card_io(RECORD_BLOCK, keyinfo, RECORD_BYTES, 0);
}

int T5557_WriteCard(int DeviceAddr, unsigned char *keyinfo)
{
    (void)DeviceAddr;
    return card_io(RECORD_BLOCK, keyinfo, RECORD_BYTES, 1);
}

int EM4150_ReadBlock(int DeviceAddr, int block, unsigned char *keyinfo)
{
    (void)DeviceAddr;
    if (block < 0 || block >= EM4150_BLOCKS) return FAILED;
    return card_io(block, keyinfo, 4, 0);
}

int EM4150_WriteBlock(int DeviceAddr, int block, unsigned char *keyinfo)
{
    (void)DeviceAddr;
    if (block < 0 || block >= EM4150_BLOCKS) return FAILED;
    return card_io(block, keyinfo, 4, 1);
}
