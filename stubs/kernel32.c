/*
 * Stand-in for the Windows serial calls (kernel32) that src/Kernel32.vb declares, and for the
 * unit on the other end of the port, so that the program runs off Windows. Mono finds it as
 * libkernel32.so beside the program; the build compiles it there on non-Windows machines.
 *
 * CreateFile of \\.\NAME opens the unit on port NAME; as on Windows, a port that is open
 * does not open again until CloseHandle. The ports served are named in the environment
 * variable UNIT_STUB_PORTS (comma-separated, default COM3), and the unit answers `0` with
 * UNIT_STUB_ID (default HP1001). Each unit answers the commands listed in
 * shared/unit-protocol.md from its own state, which it keeps for the life of the program:
 * map memory, 16 settings banks, program flash, analog readings, comparator inputs and counters.
 * One WriteFile carries one command; its reply waits until ReadFile or PurgeComm takes it.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define MAXPORTS 8
#define HANDLE_BASE 0x100
#define MEMSIZE 0x4000
#define FLASHSTART 0x4000
#define FLASHSIZE 0x8000

typedef struct {
    unsigned int flags, cbInQue, cbOutQue;
} COMSTAT;

typedef struct {
    char name[32];
    int open;
    unsigned char mem[MEMSIZE];
    unsigned char bank[16][16];
    unsigned char flash[FLASHSIZE];
    unsigned int analog[5];
    unsigned int comparator;
    unsigned int counter[4];
    unsigned char reply[80];
    int replylen;
} Unit;

static Unit units[MAXPORTS];
static int nunits = -1;

static void init(void)
{
    const char *p = getenv("UNIT_STUB_PORTS");
    if (nunits >= 0)
        return;
    nunits = 0;
    if (p == NULL || *p == '\0')
        p = "COM3";
    while (*p != '\0' && nunits < MAXPORTS) {
        size_t len = strcspn(p, ",");
        Unit *u = &units[nunits];
        while (len > 0 && *p == ' ') {
            p++;
            len--;
        }
        if (len > 0 && len < sizeof u->name) {
            memcpy(u->name, p, len);
            while (len > 0 && u->name[len - 1] == ' ')
                u->name[--len] = '\0';
            u->analog[0] = 0x0000; /* throttle, moves on every reading */
            u->analog[1] = 0x5A00;
            u->analog[2] = 0x3300;
            u->analog[3] = 0x6400;
            u->analog[4] = 0x8000;
            u->comparator = 0x80; /* active low: input 1 off, input 2 on */
            u->counter[0] = 60;
            u->counter[1] = 80;
            u->counter[2] = 65;
            u->counter[3] = 70;
            nunits++;
        }
        p += len;
        if (*p == ',')
            p++;
    }
}

static Unit *unit_of(int h)
{
    int i = h - HANDLE_BASE;
    if (i < 0 || i >= nunits || !units[i].open)
        return NULL;
    return &units[i];
}

/* Reads n hex digits; -1 when one is not a hex digit. */
static long hex(const char *s, int n)
{
    long v = 0;
    int i;
    for (i = 0; i < n; i++) {
        char c = s[i];
        int d;
        if (c >= '0' && c <= '9')
            d = c - '0';
        else if (c >= 'A' && c <= 'F')
            d = c - 'A' + 10;
        else if (c >= 'a' && c <= 'f')
            d = c - 'a' + 10;
        else
            return -1;
        v = v * 16 + d;
    }
    return v;
}

/* Reads the 32 hex digits of a 16-byte block; 0 when they are not all hex. */
static int block(const char *s, unsigned char *out)
{
    int i;
    for (i = 0; i < 16; i++) {
        long b = hex(s + i * 2, 2);
        if (b < 0)
            return 0;
        out[i] = (unsigned char)b;
    }
    return 1;
}

static void reply(Unit *u, const void *data, int len)
{
    memcpy(u->reply, data, len);
    u->replylen = len;
}

static void replytext(Unit *u, const char *text)
{
    reply(u, text, (int)strlen(text));
}

static const char *unit_id(void)
{
    const char *id = getenv("UNIT_STUB_ID");
    return id != NULL && *id != '\0' ? id : "HP1001";
}

static void command(Unit *u, const char *c, int n)
{
    unsigned char data[16];
    char text[80];
    long addr = n >= 5 ? hex(c + 1, 4) : -1;
    long bank = n >= 2 ? hex(c + 1, 1) : -1;
    int i;

    u->replylen = 0;
    if (n == 1 && c[0] == '0') {
        snprintf(text, sizeof text, "%-6.6s", unit_id());
        reply(u, text, 6);
    } else if (n == 5 && c[0] == '4' && addr >= 0 && addr + 16 <= MEMSIZE) {
        reply(u, u->mem + addr, 16);
    } else if (n == 37 && c[0] == '5' && addr >= 0 && addr + 16 <= MEMSIZE && block(c + 5, data)) {
        memcpy(u->mem + addr, data, 16);
        snprintf(text, sizeof text, "5%.4sOK\r", c + 1);
        replytext(u, text);
    } else if (n == 1 && c[0] == '?') {
        char sum[33];
        unsigned int total = 0;
        for (i = 0; i < FLASHSIZE; i++)
            total += u->flash[i];
        snprintf(sum, sizeof sum, "PROGRAM SUM %04X", total & 0xFFFF);
        snprintf(text, sizeof text, "UNIT %-27.27s%-32.32s", unit_id(), sum);
        reply(u, text, 64);
    } else if (n == 2 && c[0] == '1' && bank >= 0) {
        reply(u, u->bank[bank], 16);
    } else if (n == 34 && c[0] == '2' && bank >= 0 && block(c + 2, data)) {
        memcpy(u->bank[bank], data, 16);
        snprintf(text, sizeof text, "2%cOK\r\n", c[1]);
        replytext(u, text);
    } else if (n == 1 && c[0] == 'a') {
        snprintf(text, sizeof text, "%04X%04X%04X%04X%04X", u->analog[0], u->analog[1], u->analog[2], u->analog[3], u->analog[4]);
        replytext(u, text);
        u->analog[0] = (u->analog[0] + 0x100) & 0xFFFF;
    } else if (n == 1 && c[0] == 'n') {
        snprintf(text, sizeof text, "%02X", u->comparator);
        replytext(u, text);
    } else if (n == 1 && c[0] == 'p') {
        snprintf(text, sizeof text, "%04X%04X%04X%04X", u->counter[0], u->counter[1], u->counter[2], u->counter[3]);
        replytext(u, text);
        for (i = 0; i < 4; i++)
            u->counter[i] = (u->counter[i] + 1) & 0xFFFF;
    } else if (n == 1 && strchr("glije", c[0]) != NULL) {
        snprintf(text, sizeof text, "%c OK", c[0]);
        replytext(u, text);
    } else if (n == 37 && (c[0] == 'P' || c[0] == 'V') && addr >= FLASHSTART && addr + 16 <= FLASHSIZE && block(c + 5, data)) {
        if (c[0] == 'P') {
            memcpy(u->flash + addr, data, 16);
            snprintf(text, sizeof text, "P%.4sOK\r", c + 1);
        } else if (memcmp(u->flash + addr, data, 16) == 0) {
            snprintf(text, sizeof text, "V%.4sOK", c + 1);
        } else {
            snprintf(text, sizeof text, "V%.4sNG\r", c + 1);
        }
        replytext(u, text);
    }
    /* MG, 9 and anything the unit does not know get no reply. */
}

int CreateFileA(const char *name, int access, int share, void *security, int disposition, int flags, void *templ)
{
    int i;
    init();
    if (strncmp(name, "\\\\.\\", 4) == 0)
        name += 4;
    for (i = 0; i < nunits; i++) {
        if (strcmp(units[i].name, name) == 0) {
            if (units[i].open)
                return -1;
            units[i].open = 1;
            units[i].replylen = 0;
            return HANDLE_BASE + i;
        }
    }
    return -1;
}

int CloseHandle(int h)
{
    Unit *u = unit_of(h);
    if (u == NULL)
        return 0;
    u->open = 0;
    return 1;
}

int WriteFile(int h, const char *buf, int n, int *written, void *overlapped)
{
    Unit *u = unit_of(h);
    if (u == NULL)
        return 0;
    command(u, buf, n);
    *written = n;
    return 1;
}

int ReadFile(int h, unsigned char *buf, int n, int *read, void *overlapped)
{
    Unit *u = unit_of(h);
    int len;
    if (u == NULL)
        return 0;
    len = u->replylen < n ? u->replylen : n;
    memcpy(buf, u->reply, len);
    u->replylen = 0;
    *read = len;
    return 1;
}

int SetCommState(int h, void *dcb)
{
    return unit_of(h) != NULL;
}

int SetCommTimeouts(int h, void *timeouts)
{
    return unit_of(h) != NULL;
}

int ClearCommError(int h, int *errors, COMSTAT *stat)
{
    Unit *u = unit_of(h);
    if (u == NULL)
        return 0;
    *errors = 0;
    stat->cbInQue = u->replylen;
    stat->cbOutQue = 0;
    return 1;
}

int PurgeComm(int h, int flags)
{
    Unit *u = unit_of(h);
    if (u == NULL)
        return 0;
    u->replylen = 0;
    return 1;
}
