/* Stand-in for hotel1.dll, the MIF1 encoder's card library (ValriTec/DLLFunction.vb),
 * built as libhotel1.so; Mono loads it for `Lib "hotel1.dll"` from the program's folder.
 * Written from its callers in ValriTec (ManageCard.iMIF1_ReadCard, iMIF1_WriteCard), not from the
 * device; the port calls are in msrdmif.c.
 *
 * The card is the card file of the other encoders (card.c): TORVIRIO_CARD, or card.txt beside
 * this library; no file: no card. rdkey_mif1 and wrkey_mif1 move the 24-byte key record
 * (ManageCard's Keys) in sector 1, the first 24 bytes of blocks 4 and 5; a card never written reads
 * as zeros. commhandle is the handle auto_open gave, above 0.
 *
 * Return codes (the callers only test for 0): 0 done, 1 no handle or bad argument,
 * 2 no card, 3 card file error. */
#include "card.h"

#define OK 0
#define FAILED 1
#define NO_CARD 2
#define FILE_ERROR 3

#define RECORD_OFFSET (4 * CARD_BLOCK_BYTES)
#define RECORD_BYTES 24

int rdkey_mif1(int commhandle, unsigned char *keyinfo);

/* Moves the key record between the card and keyinfo; saves the card after a put. */
static int record_io(int commhandle, unsigned char *keyinfo, int put)
{
    char path[4096];
    struct card c;
    int r;

    if (commhandle <= 0 || keyinfo == NULL) return FAILED;
    if (card_path(path, sizeof path, "TORVIRIO_CARD", "card.txt", (const void *)&rdkey_mif1) != 0) return FILE_ERROR;
    r = card_load(path, &c);
    if (r == 0) return NO_CARD;
    if (r < 0) return FILE_ERROR;
    if (card_bytes(&c, RECORD_OFFSET, keyinfo, RECORD_BYTES, put) != 0) return FAILED;
    if (put && card_save(path, &c) != 0) return FILE_ERROR;
    return OK;
}

int rdkey_mif1(int commhandle, unsigned char *keyinfo)
{
    return record_io(commhandle, keyinfo, 0);
}

int wrkey_mif1(int commhandle, unsigned char *keyinfo)
{
    return record_io(commhandle, keyinfo, 1);
}
