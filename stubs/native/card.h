/* Shared by the native stand-ins (stubs/native): the card lying on an encoder, kept in a text file
 * so that what one call writes a later call (or a later run) reads back. See card.c for the format.
 * Not a stand-in by itself. */
#ifndef TORVIRIO_CARD_H
#define TORVIRIO_CARD_H

#include <stddef.h>

/* Helpers shared inside each library, not exported from it. */
#pragma GCC visibility push(hidden)

#define CARD_BLOCK_BYTES 16   /* one block: 16 bytes, 32 hex characters */
#define CARD_MAX_BLOCKS 256   /* a 4 KB card: sectors 0-31 of 4 blocks, 32-39 of 16 */
#define CARD_MAX_SECTORS 40
#define CARD_KEY_CHARS 12     /* a sector key: 6 bytes as 12 hex characters */

struct card {
    char serial[17];          /* the card's own serial number, hex text */
    int blocks;               /* 256 ("S70", the default) or 64 ("S50") */
    unsigned char data[CARD_MAX_BLOCKS][CARD_BLOCK_BYTES];
    unsigned char written[CARD_MAX_BLOCKS];
    char key[CARD_MAX_SECTORS][CARD_KEY_CHARS + 1]; /* "" while the sector was never issued */
};

/* The card file's path: the environment variable env if set, otherwise fallback_name in the folder
 * of the shared library that holds the function self. Returns 0, or -1 when it does not fit. */
int card_path(char *out, size_t n, const char *env, const char *fallback_name, const void *self);

/* 1: the card was read; 0: no card file (no card on the encoder); -1: the file is unreadable.
 * A card file without a serial gets one here, and it is saved at once. */
int card_load(const char *path, struct card *c);

/* 0 on success. Written through a temporary file and a rename. */
int card_save(const char *path, const struct card *c);

/* The sector a block lies in, or -1 when the block is not on the card. */
int card_sector_of(const struct card *c, int block);
int card_sectors(const struct card *c);
int card_first_block(int sector);
int card_sector_blocks(int sector);

/* The card as one run of bytes (byte n is byte n % 16 of block n / 16), for the encoders that
 * address 4-byte blocks or a record rather than 16-byte blocks: copies n bytes at offset off out
 * of the card into buf, or, with put, from buf onto the card (marking their blocks written).
 * 0, or -1 when they are not all on the card. */
int card_bytes(struct card *c, int off, unsigned char *buf, int n, int put);

/* Hex text helpers: 1 when s holds at least n hex digits (n == 0: the whole string, non-empty). */
int hex_ok(const char *s, size_t n);
int hex_val(int ch);

#pragma GCC visibility pop

#endif
