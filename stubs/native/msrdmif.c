/* Stand-in for msrd_mif.dll, the MIF1 encoder's port library (ValriTec/DLLFunction.vb),
 * built as libmsrd_mif.so; Mono loads it for `Lib "msrd_mif.dll"` from the program's folder.
 * Written from its callers in ValriTec (ManageCard.iMIF1_*), not from the device; the card calls
 * are in hotel1.c.
 *
 * The encoder answers on any port unless TORVIRIO_ENCODER is "off" (then the opens fail, as with
 * the encoder unplugged). An open gives a handle above 0, as ManageCard expects; closecomm and
 * dv_beep take only a handle that is open. Failures return -1. */
#include <stdlib.h>
#include <string.h>

#define MAX_HANDLES 16

static int open_handles[MAX_HANDLES]; /* the handles now open; 0: a free slot */
static int last_handle;

/* A new handle for port (0 = COM1), or -1 when the encoder does not answer or all are in use. */
static int open_port(int port)
{
    const char *v = getenv("TORVIRIO_ENCODER");
    int i;
    if (port < 0 || (v != NULL && strcmp(v, "off") == 0)) return -1;
    for (i = 0; i < MAX_HANDLES; i++)
        if (open_handles[i] == 0) return open_handles[i] = ++last_handle;
    return -1;
}

static int *find_handle(int commhandle)
{
    int i;
    for (i = 0; commhandle > 0 && i < MAX_HANDLES; i++)
        if (open_handles[i] == commhandle) return &open_handles[i];
    return NULL;
}

/* Opens the port named "COMn". */
int opencomm(char *CommPort)
{
    if (CommPort == NULL || strncmp(CommPort, "COM", 3) != 0 || atoi(CommPort + 3) < 1) return -1;
    return open_port(atoi(CommPort + 3) - 1);
}

/* Opens the encoder on the port CommPort points at (ManageCard passes its PortID). */
int auto_open(int *CommPort)
{
    return CommPort == NULL ? -1 : open_port(*CommPort);
}

int closecomm(int commhandle)
{
    int *h = find_handle(commhandle);
    if (h == NULL) return -1;
    *h = 0;
    return 0;
}

int dv_beep(int commhandle, int beeps)
{
    return find_handle(commhandle) != NULL && beeps >= 0 ? 0 : -1;
}
