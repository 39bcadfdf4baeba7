/* Shared by the native stand-ins (stubs/native): the card on an encoder, kept in a text file.
 *
 * The file has one item per line; '#' starts a comment:
 *   serial 5A1F03C2                                  the card's own serial number (hex)
 *   kind S70                                         S70: 256 blocks (default); S50: 64 blocks
 *   key 3 123456789ABC                               sector 3 was issued with this key
 *   block 12 0102030405060708090A0B0C0D0E0F10        what block 12 holds (16 bytes as hex)
 * A block without a line is blank and reads as 16 zero bytes. A file without a serial line gets
 * a serial made from the clock and the process id, and it is written into the file at once, so
 * `touch card.txt` lays a new blank card on the encoder and `rm card.txt` takes it off. */
#define _GNU_SOURCE
#include "card.h"

#include <dlfcn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>
#include <unistd.h>

int hex_val(int ch)
{
    if (ch >= '0' && ch <= '9') return ch - '0';
    if (ch >= 'A' && ch <= 'F') return ch - 'A' + 10;
    if (ch >= 'a' && ch <= 'f') return ch - 'a' + 10;
    return -1;
}

int hex_ok(const char *s, size_t n)
{
    size_t i;
    if (s == NULL) return 0;
    if (n == 0) n = strlen(s);
    if (n == 0 || strlen(s) < n) return 0;
    for (i = 0; i < n; i++)
        if (hex_val((unsigned char)s[i]) < 0) return 0;
    return 1;
}

int card_path(char *out, size_t n, const char *env, const char *fallback_name, const void *self)
{
    const char *v = getenv(env);
    Dl_info info;
    const char *slash;
    size_t dir;

    if (v != NULL && v[0] != '\0')
        return snprintf(out, n, "%s", v) < (int)n ? 0 : -1;
    if (dladdr(self, &info) != 0 && info.dli_fname != NULL && (slash = strrchr(info.dli_fname, '/')) != NULL) {
        dir = (size_t)(slash - info.dli_fname);
        return snprintf(out, n, "%.*s/%s", (int)dir, info.dli_fname, fallback_name) < (int)n ? 0 : -1;
    }
    return snprintf(out, n, "%s", fallback_name) < (int)n ? 0 : -1;
}

int card_sectors(const struct card *c)
{
    return c->blocks > 128 ? 32 + (c->blocks - 128) / 16 : c->blocks / 4;
}

int card_first_block(int sector)
{
    return sector < 32 ? sector * 4 : 128 + (sector - 32) * 16;
}

int card_sector_blocks(int sector)
{
    return sector < 32 ? 4 : 16;
}

int card_sector_of(const struct card *c, int block)
{
    if (block < 0 || block >= c->blocks) return -1;
    return block < 128 ? block / 4 : 32 + (block - 128) / 16;
}

static void new_serial(struct card *c)
{
    struct timespec ts;
    unsigned long v;
    clock_gettime(CLOCK_REALTIME, &ts);
    v = (unsigned long)ts.tv_sec * 2654435761UL ^ (unsigned long)ts.tv_nsec ^ ((unsigned long)getpid() << 16);
    snprintf(c->serial, sizeof c->serial, "%08lX", v & 0xFFFFFFFFUL);
}

int card_load(const char *path, struct card *c)
{
    FILE *f = fopen(path, "r");
    char line[512], word[16], text[128];
    int num, i;

    memset(c, 0, sizeof *c);
    c->blocks = CARD_MAX_BLOCKS;
    if (f == NULL) return 0;
    while (fgets(line, sizeof line, f) != NULL) {
        if (sscanf(line, "%15s", word) != 1 || word[0] == '#') continue;
        if (strcmp(word, "serial") == 0 && sscanf(line, "%*s %127s", text) == 1 && hex_ok(text, 0) && strlen(text) <= 16) {
            snprintf(c->serial, sizeof c->serial, "%s", text);
            for (i = 0; c->serial[i]; i++) if (c->serial[i] >= 'a') c->serial[i] -= 32;
        } else if (strcmp(word, "kind") == 0 && sscanf(line, "%*s %127s", text) == 1) {
            c->blocks = (strcmp(text, "S50") == 0 || strcmp(text, "s50") == 0) ? 64 : CARD_MAX_BLOCKS;
        } else if (strcmp(word, "key") == 0 && sscanf(line, "%*s %d %127s", &num, text) == 2
                   && num >= 0 && num < CARD_MAX_SECTORS && strlen(text) == CARD_KEY_CHARS && hex_ok(text, 0)) {
            for (i = 0; i < CARD_KEY_CHARS; i++) c->key[num][i] = text[i] >= 'a' ? text[i] - 32 : text[i];
            c->key[num][CARD_KEY_CHARS] = '\0';
        } else if (strcmp(word, "block") == 0 && sscanf(line, "%*s %d %127s", &num, text) == 2
                   && num >= 0 && num < CARD_MAX_BLOCKS && hex_ok(text, 2 * CARD_BLOCK_BYTES)) {
            for (i = 0; i < CARD_BLOCK_BYTES; i++)
                c->data[num][i] = (unsigned char)(hex_val(text[2 * i]) * 16 + hex_val(text[2 * i + 1]));
            c->written[num] = 1;
        }
    }
    if (ferror(f)) { fclose(f); return -1; }
    fclose(f);
    if (c->serial[0] == '\0') {
        new_serial(c);
        if (card_save(path, c) != 0) return -1;
    }
    return 1;
}

int card_save(const char *path, const struct card *c)
{
    char tmp[4200];
    FILE *f;
    int b, s, i;

    if (snprintf(tmp, sizeof tmp, "%s.%ld.tmp", path, (long)getpid()) >= (int)sizeof tmp) return -1;
    f = fopen(tmp, "w");
    if (f == NULL) return -1;
    fprintf(f, "# TorviRio card on the encoder stand-in (stubs/native/card.c); delete this file to take the card off\n");
    fprintf(f, "serial %s\nkind %s\n", c->serial, c->blocks == 64 ? "S50" : "S70");
    for (s = 0; s < CARD_MAX_SECTORS; s++)
        if (c->key[s][0]) fprintf(f, "key %d %s\n", s, c->key[s]);
    for (b = 0; b < c->blocks; b++) {
        if (!c->written[b]) continue;
        fprintf(f, "block %d ", b);
        for (i = 0; i < CARD_BLOCK_BYTES; i++) fprintf(f, "%02X", c->data[b][i]);
        fputc('\n', f);
    }
    if (fclose(f) != 0 || rename(tmp, path) != 0) { remove(tmp); return -1; }
    return 0;
}

int card_bytes(struct card *c, int off, unsigned char *buf, int n, int put)
{
    int i, b;
    if (off < 0 || n < 0 || off + n > c->blocks * CARD_BLOCK_BYTES) return -1;
    for (i = 0; i < n; i++) {
        b = (off + i) / CARD_BLOCK_BYTES;
        if (put) {
            c->data[b][(off + i) % CARD_BLOCK_BYTES] = buf[i];
            c->written[b] = 1;
        } else {
            buf[i] = c->data[b][(off + i) % CARD_BLOCK_BYTES];
        }
    }
    return 0;
}
