/*
 * libSiUSBXp.so - a stand-in for the USB-to-I2C/PMBus/SVID dongle and the chips on its bus.
 *
 * The program loads "SiUSBXp.dll" (src/USBXpressModule.vb).  Under Mono that name resolves to
 * this library through LD_LIBRARY_PATH (or a <dllmap> in ElviNex.exe.config).  It exports the
 * USBXpress calls the program makes (SI_GetNumDevices, SI_Open, SI_Close, SI_SetTimeouts,
 * SI_FlushBuffers, SI_Write, SI_Read) and answers each request frame the way the dongle's
 * firmware does, as the program uses it:
 *   request  [lenLo, lenHi, cmd, args...]   len = bytes after the two length bytes
 *   reply    raw bytes; I2C/PMBus replies start with a status byte (0 = OK)
 * Each SI_Write of a frame computes one reply; SI_Read returns exactly the count asked for,
 * the reply truncated or zero-padded; SI_FlushBuffers drops it.  Frames whose length field does
 * not match the write size (old firmware frames) are ignored.
 *
 * The dongle answers 0x01 with part SIUSBXP_PART (default 3 = USB006, 2 = SVID002), revision B
 * and firmware 1.8.  The chips are a setting: SIUSBXP_CHIPS, or a file named by SIUSBXP_CONFIG,
 * holds entries separated by ';' or new lines ('#' starts a comment):
 *       i2cAddress:family:productId[:pmbusAddress,pmbusAddress...[:siliconVersion]]
 *   e.g. SIUSBXP_CHIPS="0x10:Acadia:0x5D:0x40,0x41;0x30:Rocky:0x52:0x58,0x59,0x5A,0x5B,0x5C"
 * family is one of Acadia AcadiaR1 AcadiaR2 AcadieR0 TerminatorR0 Evsanor Rocky RockyR2 Baxter
 * Salem Meldara MeldaraB Katahdin Manhattan ManhattanSVID ManhattanSVIDR1 Comanche M2; numbers
 * are C literals (0x.. or decimal), addresses 7-bit.
 *
 * Each chip has a register file: 256 bytes, or 12 pages of 256 (Acadia*, TerminatorR0, Evsanor),
 * 14 (AcadieR0) or 24 pages (Rocky*) selected by writing the page to register 0xFF.  At power-on it
 * holds zeros, with the product ID and silicon version at the family's identity registers.
 * I2C writes store bytes from the register given first (auto-increment), reads return them.
 * On each PMBus address the chip keeps the bytes last written per (PAGE, command); for the
 * paged families a byte/word command lives in the register file at
 * (PAGE + 1) * 1024 + 512 + 2 * command, where the program keeps it.  Commands 0xD0/0xD1 at the
 * PMBus address reach the register file: [D0|D1, 4, lo, hi, d0, d1] writes a word at a 16-bit
 * address, [D1, reg, data] a byte; [D0, lo, hi] / [D0, reg] followed by a read returns bytes.
 * The status polls (0x07, 0x0E) report 2 (present) for configured chips, 0 otherwise, the
 * telemetry bytes are 0; the bus scan (0x0B) reports the chips as laid out in
 * src/UsbCommandModule.Worker.vb.  With no chip configured SI_GetNumDevices reports no dongle, so
 * the program runs offline.  Captures of the SVID/AVS emulator hardware come back as zeros of
 * the length asked for.  The PMBus read-all (0x08) packs the loop's commands from the same
 * store, in the order and sizes the program's command table for the family gives.
 * A write that covers a family's OTP/NVM command register completes the command at once, as the
 * family's programmer reads it back: the OTP families clear the busy bits 7:5 of OTP_COMMAND and
 * set the section's pointer to the image index the command carries; RockyR2 sets done (bit 15,
 * bit 14 = 0, no failure) in NVM_COMMAND and marks the image written (CNFG 12, trim 22, user 42,
 * index in the high byte) in its NVM_PTR bits.  Nothing is stored beyond the registers.
 */
#include <ctype.h>
#include <pthread.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#define MAXCHIPS 32
#define MAXPMB 8
#define PMBPAGES 8
#define MAXREPLY 8192

typedef struct {
    unsigned char len;
    unsigned char data[64];
} pmbcmd_t;

typedef struct {
    int addr, code, pid, sv, pages, page, ptr, fam;
    int idreg, svreg;
    int npmb, pmb[MAXPMB], pmbpage[MAXPMB], pmblast[MAXPMB];
    unsigned char *regs;
    pmbcmd_t (*store)[PMBPAGES][256];
} chip_t;

static const struct { const char *name; int code, pages, idreg, svreg; } families[] = {
    {"Acadia", 5, 12, 0xFC, 0xFD}, {"AcadiaR1", 5, 12, 0xFC, 0xFD}, {"AcadiaR2", 5, 12, 0xFC, 0xFD},
    {"TerminatorR0", 5, 12, 0xFC, 0xFD}, {"AcadieR0", 14, 14, 0xFC, 0xFD}, {"Evsanor", 9, 12, 0xFC, 0xFD},
    {"Rocky", 3, 24, 0xFC, 0xFD}, {"RockyR2", 3, 24, 0xFC, 0xFD},
    {"Baxter", 2, 1, 0xFB, 0xFA}, {"Salem", 6, 1, 0xFB, 0xFA}, {"Meldara", 7, 1, 0xFB, 0xFA},
    {"MeldaraB", 7, 1, 0xFB, 0xFA}, {"Katahdin", 4, 1, 0xFB, 0xFA}, {"Manhattan", 0, 1, 0xFB, 0xFA},
    {"ManhattanSVID", 8, 1, 0xFB, 0xFA}, {"ManhattanSVIDR1", 8, 1, 0xFB, 0xFA},
    {"Comanche", 1, 1, 0xCD, 0x91}, {"M2", 10, 1, 0x8C, 0x91},
};

static chip_t chips[MAXCHIPS];
static int nchips, loaded;
static unsigned char reply[MAXREPLY];
static int replylen;
static unsigned char fpga[128][256];
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;

static void add_chip(char *entry)
{
    char *field[5] = {0};
    int n = 0, f;
    chip_t *c;
    for (char *p = strtok(entry, ":"); p && n < 5; p = strtok(NULL, ":")) field[n++] = p;
    if (n < 3 || nchips >= MAXCHIPS) return;
    for (f = 0; f < (int)(sizeof families / sizeof families[0]); f++)
        if (!strcasecmp(field[1], families[f].name)) break;
    if (f == (int)(sizeof families / sizeof families[0])) {
        fprintf(stderr, "SiUSBXp stand-in: unknown family %s\n", field[1]);
        return;
    }
    c = &chips[nchips++];
    memset(c, 0, sizeof *c);
    c->addr = (int)strtol(field[0], NULL, 0) & 0x7F;
    c->fam = f;
    c->code = families[f].code;
    c->pages = families[f].pages;
    c->idreg = families[f].idreg;
    c->svreg = families[f].svreg;
    c->pid = (int)strtol(field[2], NULL, 0) & 0xFF;
    for (char *p = n > 3 ? strtok(field[3], ",") : NULL; p && c->npmb < MAXPMB; p = strtok(NULL, ","))
        c->pmb[c->npmb++] = (int)strtol(p, NULL, 0) & 0x7F;
    c->sv = n > 4 ? (int)strtol(field[4], NULL, 0) & 0xFF : 0;
    c->regs = calloc(c->pages, 256);
    c->store = calloc(c->npmb ? c->npmb : 1, sizeof *c->store);
    c->regs[c->idreg] = (unsigned char)c->pid;
    c->regs[c->svreg] = (unsigned char)c->sv;
}

static void add_chips(char *text)
{
    char *save = NULL;
    for (char *line = strtok_r(text, ";\n", &save); line; line = strtok_r(NULL, ";\n", &save)) {
        char *hash = strchr(line, '#'), *end;
        if (hash) *hash = 0;
        while (isspace((unsigned char)*line)) line++;
        for (end = line + strlen(line); end > line && isspace((unsigned char)end[-1]); end--) *(end - 1) = 0;
        if (*line) add_chip(line);
    }
}

static void load_config(void)
{
    const char *env = getenv("SIUSBXP_CHIPS"), *file = getenv("SIUSBXP_CONFIG");
    if (loaded) return;
    loaded = 1;
    if (env) {
        char *copy = strdup(env);
        add_chips(copy);
        free(copy);
    }
    if (file) {
        FILE *fp = fopen(file, "r");
        if (fp) {
            static char text[65536];
            size_t n = fread(text, 1, sizeof text - 1, fp);
            text[n] = 0;
            fclose(fp);
            add_chips(text);
        }
    }
}

/* The chip at a 7-bit address; *pidx is -1 for its I2C address, else the PMBus address index. */
static chip_t *find_chip(int addr, int *pidx)
{
    for (int i = 0; i < nchips; i++) {
        if (chips[i].addr == addr) { *pidx = -1; return &chips[i]; }
        for (int j = 0; j < chips[i].npmb; j++)
            if (chips[i].pmb[j] == addr) { *pidx = j; return &chips[i]; }
    }
    return NULL;
}

static void put(int b)
{
    if (replylen < MAXREPLY) reply[replylen++] = (unsigned char)b;
}

/* ---- I2C register file ---- */

static int reg_get(chip_t *c, int reg)
{
    reg &= 0xFF;
    if (c->pages > 1 && reg == 0xFF) return c->page;
    return c->regs[c->page * 256 + reg];
}

static void reg_set(chip_t *c, int reg, int value)
{
    reg &= 0xFF;
    if (c->pages > 1 && reg == 0xFF) c->page = value % c->pages;
    else c->regs[c->page * 256 + reg] = (unsigned char)value;
}

/* ---- OTP/NVM programming ---- */

/* Per family the command word at cmd (low byte first): a command is running when it has a busy
 * bit; completing it keeps the keep bits and sets the set bits. */
static const struct { const char *fam; int cmd, busy, keep, set; } nvm_done[] = {
    {"Baxter", 0xD0, 0xE0, 0xFF1F, 0}, {"Comanche", 0xD0, 0xE0, 0xFF1F, 0},
    {"Katahdin", 0xD0, 0xE0, 0xFF1F, 0}, {"Salem", 0xCE, 0xE0, 0xFF1F, 0},
    {"Meldara", 0xD0, 0xE0, 0xFF1F, 0}, {"MeldaraB", 0xD0, 0xE0, 0xFF1F, 0},
    {"ManhattanSVID", 0xB0, 0xE0, 0xFF1F, 0}, {"ManhattanSVIDR1", 0xB0, 0xE0, 0xFF1F, 0},
    {"RockyR2", 140, 0xFF, 0x3FFF, 0x8000},
};
/* The pointer a programming command moves: when (command & mask) == val, the field of width bits
 * at shift in the word at ptr takes the command's low bits (base < 0), or the image's bit is set
 * (image = high byte & 0x3F, less base, below width). */
#define OTP(f, cmd, a, b) {f, cmd, 0xF8, 0x50, a, 3, 3, -1}, {f, cmd, 0xF8, 0x58, a, 0, 3, -1}, \
    {f, cmd, 0xF0, 0x40, b, 0, 4, -1}
static const struct { const char *fam; int cmd, mask, val, ptr, shift, width, base; } nvm_ptr[] = {
    OTP("Baxter", 0xD0, 0xB6, 0xB8), OTP("Comanche", 0xD0, 0xA6, 0xA7), OTP("Katahdin", 0xD0, 0x9D, 0x9E),
    OTP("Salem", 0xCE, 0xB6, 0xB8), OTP("Meldara", 0xD0, 0xA5, 0xA6), OTP("MeldaraB", 0xD0, 0xA5, 0xA6),
    OTP("ManhattanSVID", 0xB0, 0x98, 0x99), OTP("ManhattanSVIDR1", 0xB0, 0x98, 0x99),
    {"RockyR2", 140, 0xFF, 0x12, 84, 0, 5, 0}, {"RockyR2", 140, 0xFF, 0x22, 84, 5, 3, 0},
    {"RockyR2", 140, 0xFF, 0x42, 88, 0, 16, 0}, {"RockyR2", 140, 0xFF, 0x42, 86, 0, 10, 16},
};

/* After a write of the register-file bytes lo..hi. */
static void nvm_command(chip_t *c, int lo, int hi)
{
    for (int i = 0; i < (int)(sizeof nvm_done / sizeof nvm_done[0]); i++) {
        int a = nvm_done[i].cmd, w;
        if (strcmp(nvm_done[i].fam, families[c->fam].name) || a < lo || a > hi) continue;
        w = c->regs[a] | c->regs[a + 1] << 8;
        if (!(w & nvm_done[i].busy)) continue;
        for (int j = 0; j < (int)(sizeof nvm_ptr / sizeof nvm_ptr[0]); j++) {
            int p = nvm_ptr[j].ptr, v = c->regs[p] | c->regs[p + 1] << 8, m = (1 << nvm_ptr[j].width) - 1;
            int img = (w >> 8 & 0x3F) - nvm_ptr[j].base;
            if (strcmp(nvm_ptr[j].fam, nvm_done[i].fam) || nvm_ptr[j].cmd != a || (w & nvm_ptr[j].mask) != nvm_ptr[j].val) continue;
            if (nvm_ptr[j].base < 0) v = (v & ~(m << nvm_ptr[j].shift)) | (w & m) << nvm_ptr[j].shift;
            else if (img >= 0 && img < nvm_ptr[j].width) v |= 1 << (nvm_ptr[j].shift + img);
            c->regs[p] = (unsigned char)v;
            c->regs[p + 1] = (unsigned char)(v >> 8);
        }
        w = (w & nvm_done[i].keep) | nvm_done[i].set;
        c->regs[a] = (unsigned char)w;
        c->regs[a + 1] = (unsigned char)(w >> 8);
    }
}

static void i2c_write(chip_t *c, const unsigned char *d, int n)
{
    int base = c->page * 256;
    if (n < 1) return;
    c->ptr = d[0];
    for (int i = 1; i < n; i++) reg_set(c, d[0] + i - 1, d[i]);
    nvm_command(c, base + d[0], base + d[0] + n - 2);
}

static void i2c_read(chip_t *c, int n)
{
    for (int i = 0; i < n; i++) put(reg_get(c, c->ptr + i));
}

/* ---- PMBus ---- */

static int pmb_backing(chip_t *c, int pidx, int cmd)
{
    int a = (c->pmbpage[pidx] + 1) * 1024 + 512 + 2 * cmd;
    return (c->pages > 1 && a + 1 < c->pages * 256) ? a : -1;
}

static void pmb_write(chip_t *c, int pidx, const unsigned char *d, int n)
{
    int cmd, a;
    if (n < 1) return;
    cmd = d[0];
    c->pmblast[pidx] = cmd;
    if (cmd == 0x00 && n >= 2) { c->pmbpage[pidx] = d[1]; return; }
    if ((cmd == 0xD0 || cmd == 0xD1) && n == 6 && d[1] == 4) {
        a = d[2] | d[3] << 8;
        if (a + 1 < c->pages * 256) { c->regs[a] = d[4]; c->regs[a + 1] = d[5]; nvm_command(c, a, a + 1); }
        return;
    }
    if (cmd == 0xD1 && n == 3) { c->regs[d[1]] = d[2]; nvm_command(c, d[1], d[1]); return; }
    if (n == 1) return;
    a = pmb_backing(c, pidx, cmd);
    if (a >= 0 && n <= 3) {
        for (int i = 1; i < n; i++) c->regs[a + i - 1] = d[i];
        return;
    }
    pmbcmd_t *s = &c->store[pidx][c->pmbpage[pidx] % PMBPAGES][cmd];
    s->len = (unsigned char)(n - 1 > 64 ? 64 : n - 1);
    memcpy(s->data, d + 1, s->len);
}

static void pmb_read(chip_t *c, int pidx, const unsigned char *d, int nw, int nr)
{
    int cmd = nw > 0 ? d[0] : c->pmblast[pidx], a, i;
    c->pmblast[pidx] = cmd;
    if (cmd == 0x00) { put(c->pmbpage[pidx]); for (i = 1; i < nr; i++) put(0); return; }
    if (cmd == 0xD0 && nw >= 2) {
        a = nw >= 3 ? d[1] | d[2] << 8 : d[1];
        for (i = 0; i < nr; i++) put(a + i < c->pages * 256 ? c->regs[a + i] : 0);
        return;
    }
    a = pmb_backing(c, pidx, cmd);
    if (a >= 0 && nr <= 2) {
        for (i = 0; i < nr; i++) put(c->regs[a + i]);
        return;
    }
    pmbcmd_t *s = &c->store[pidx][c->pmbpage[pidx] % PMBPAGES][cmd];
    for (i = 0; i < nr; i++) put(i < s->len ? s->data[i] : 0);
}

/* One write (write-only when nr < 0) or write-read on the bus; returns the status byte. */
static int bus(int a8, const unsigned char *d, int nw, int nr)
{
    int pidx;
    chip_t *c = find_chip(a8 >> 1, &pidx);
    if (!c) {
        for (int i = 0; i < nr; i++) put(0xFF);
        return 1;
    }
    if (nr < 0) {
        if (pidx < 0) i2c_write(c, d, nw);
        else pmb_write(c, pidx, d, nw);
    } else if (pidx < 0) {
        if (nw > 0) c->ptr = d[0];
        i2c_read(c, nr);
    } else {
        pmb_read(c, pidx, d, nw, nr);
    }
    return 0;
}

/* ---- status polls ---- */

static int status_record(const unsigned char *r, int left, int poll07)
{
    /* request length, reply length, number of PMBus status bytes, per family code */
    int code = r[0], req, rep, npmb, pidx;
    switch (code) {
    case 0:  req = 4; rep = poll07 ? 15 : 14; npmb = 1; break;
    case 1:  req = 5; rep = poll07 ? 41 : 56; npmb = 2; break;
    case 2:  req = 5; rep = poll07 ? 66 : 72; npmb = 2; break;
    case 3:  req = 5; rep = poll07 ? 82 : 76; npmb = 1; break;
    case 4:  req = 3; rep = poll07 ? 11 : 15; npmb = 0; break;
    case 5:  req = 4; rep = poll07 ? 36 : 49; npmb = 1; break;
    case 6:  req = 5; rep = poll07 ? 66 : 72; npmb = 2; break;
    case 7:  req = 3; rep = poll07 ? 16 : 28; npmb = 0; break;
    case 8:
        req = poll07 ? 5 : 4;
        rep = !poll07 ? 8 : (r[1] == 0x64 || r[1] == 0x66 || r[1] == 0x68) ? 8 : 16;
        npmb = rep == 16 ? 1 : 0;
        break;
    case 10: req = 5; rep = poll07 ? 42 : 51; npmb = 2; break;
    case 14: req = 4; rep = poll07 ? 36 : 49; npmb = 1; break;
    default: return -1;
    }
    if (left < req) return -1;
    int present = find_chip(r[2] >> 1, &pidx) != NULL && pidx < 0;
    for (int i = 0; i < rep; i++) put(present && i <= npmb ? 2 : 0);
    return req;
}

static void status_poll(const unsigned char *a, int n, int poll07)
{
    int count = n > 0 ? a[0] : 0, pos = 1;
    for (int i = 0; i < count; i++) {
        int used = status_record(a + pos, n - pos, poll07);
        if (used < 0) break;
        pos += used;
    }
}

static void scan(int all)
{
    memset(reply, 0, 640);
    replylen = 640;
    for (int i = 0; i < nchips; i++) {
        chip_t *c = &chips[i];
        if (!all && (c->addr < 0x08 || c->addr > 0x77)) continue;
        reply[c->addr] = 1;
        reply[0x80 + c->addr] = c->regs[c->idreg];
        reply[0x100 + c->addr] = c->regs[c->svreg];
        reply[0x180 + c->addr] = (unsigned char)(c->npmb > 0 ? c->pmb[0] : 0);
        reply[0x200 + c->addr] = (unsigned char)(c->npmb > 1 ? c->pmb[1] : 0);
    }
}

/* ---- PMBus read-all (0x08) ---- */

/* The command tables the program walks for the reply (src/PMBusCommandList.vb), in its order:
 * hex code, then w = write-only, m = SMBALERT_MASK, a digit = a read of that many bytes,
 * b and a digit = a block read of that many bytes. */
static const char *const readall_tables[] = {
    /* ManhattanPMBusCommand */
    "011 021 03w 101 15w 16w 191 1bm 212 222 242 252 262 272 292 332 352 362 392 402 411 422 432 "
    "442 451 462 471 4a2 4f2 501 512 552 561 582 5e2 5f2 602 612 622 631 642 781 792 7a1 7b1 7c1 "
    "7d1 7e1 882 8b2 8c2 8d2 962 981 99b2 9ab1 9bb1 adb1 aeb1 d61 d82 db2 dc2 dd2",
    /* ManhattanSVIDR1PMBusCommand */
    "011 021 03w 101 15w 16w 191 1bm 212 222 242 252 262 272 292 332 352 362 392 402 411 422 432 "
    "442 451 462 471 4a2 4f2 501 512 552 561 582 5e2 5f2 602 612 622 631 642 652 781 792 7a1 7b1 "
    "7c1 7d1 7e1 882 8b2 8c2 8d2 962 981 99b2 9ab3 9bb3 adb1 aeb1 d61 d82 db2 dc2 dd2",
    /* ComanchePMBusCommand */
    "011 03w 191 201 252 262 781 792 7d1 7e1 801 882 892 8b2 8c2 8d2 8e2 962 972 981 9ab1 9bb1 "
    "d2w d61 d72 d82 d91 da1 db1",
    /* BaxterPMBusCommand */
    "011 021 03w 101 12w 191 1bm 201 212 222 242 252 262 272 282 292 332 352 362 372 392 402 411 "
    "422 432 442 451 462 471 4a2 4f2 501 512 552 561 582 5d2 5e2 5f2 602 612 622 631 642 652 781 "
    "792 7a1 7b1 7c1 7d1 7e1 801 882 892 8b2 8c2 8d2 8e2 942 962 972 981 99b2 9ab1 9bb1 9db2 adb1 "
    "aeb1 d61",
    /* M2PMBusCommand */
    "011 03w 191 201 252 262 781 792 7d1 7e1 801 882 892 8b2 8c2 8d2 8e2 962 972 981 9a2 9b2 d61 "
    "d72 d82 d91 da1 db1",
    /* SalemPMBusCommand */
    "011 021 03w 101 12w 191 1bm 201 212 222 242 252 262 272 282 292 332 352 362 392 402 411 422 "
    "432 442 451 462 471 4a2 4f2 501 512 552 561 582 5d2 5e2 5f2 602 612 622 631 642 652 781 792 "
    "7a1 7b1 7c1 7d1 7e1 801 882 892 8b2 8c2 8d2 8e2 942 962 972 981 99b2 9ab1 9bb1 9db2 adb1 "
    "aeb1 d61",
    /* RockyPMBusCommandSwitcher */
    "001 011 021 03w 101 191 1bm 201 212 222 242 252 262 272 292 332 352 362 392 402 411 422 432 "
    "442 451 462 471 4a2 4f2 501 512 552 561 582 5e2 5f2 602 612 622 631 642 652 781 792 7a1 7b1 "
    "7c1 7d1 7e1 882 892 8b2 8c2 8d2 962 972 981 99b2 9ab1 9bb1 adb1 aeb1 d61 d82 d91 db2 dc2 dd2",
    /* RockyPMBusCommandLDO */
    "001 011 021 03w 101 191 1bm 201 352 362 392 402 411 422 432 442 462 471 4a2 4f2 501 512 552 "
    "561 582 5e2 5f2 602 622 631 781 792 7a1 7b1 7c1 7d1 7e1 882 8b2 8c2 8d2 962 972 981 99b2 "
    "9ab1 9bb1 adb1 aeb1 d61 d82 db2 dc2 dd2",
    /* RockyR2PMBusCommandSwitcher */
    "001 011 021 03w 101 12w 15w 16w 191 1bm 201 212 222 242 252 262 272 292 332 352 362 392 402 "
    "411 422 432 442 451 462 471 4a2 4f2 501 512 552 561 582 5e2 5f2 602 612 622 631 642 652 781 "
    "792 7a1 7b1 7c1 7d1 7e1 882 892 8b2 8c2 8d2 962 972 981 99b3 9ab4 9bb4 adb1 aeb1 d61 d82 d91 "
    "db2 dc2 dd2",
    /* RockyR2PMBusCommandLDO */
    "001 011 021 03w 101 12w 15w 16w 191 1bm 201 352 362 392 402 411 422 432 442 462 471 4a2 4f2 "
    "501 512 552 561 582 5e2 5f2 602 622 631 781 792 7a1 7b1 7c1 7d1 7e1 882 8b2 8c2 8d2 962 972 "
    "981 99b3 9ab4 9bb4 adb1 aeb1 d61 d82 db2 dc2 dd2 de1",
    /* AcadiaPMBusCommandSwitcher */
    "001 011 021 03w 101 12w 15w 16w 191 1bm 201 212 222 242 252 262 272 282 332 352 362 382 392 "
    "402 411 422 432 442 451 462 471 4a2 4f2 501 512 552 561 582 5d2 5e2 5f2 602 612 622 631 642 "
    "652 781 792 7a1 7b1 7c1 7d1 7e1 801 882 892 8b2 8c2 8d2 942 962 972 981 99b2 9ab2 9bb2 9db2 "
    "adb1 aeb1 b0b2 b1b2 d61",
    /* AcadieR0PMBusCommandSwitcher */
    "001 011 021 03w 101 12w 15w 16w 191 1bm 201 212 222 242 252 262 272 282 292 332 352 362 382 "
    "392 402 411 422 432 442 451 462 471 4a2 4f2 501 512 552 561 582 5d2 5e2 5f2 602 612 622 631 "
    "642 652 781 792 7a1 7b1 7c1 7d1 7e1 801 882 892 8b2 8c2 8d2 942 962 972 981 99b2 9ab2 9bb2 "
    "9db2 adb1 aeb1 b0b2 b1b2 d61",
    /* EvsanorPMBusCommandSwitcher */
    "001 011 021 03w 101 12w 15w 16w 191 1bm 201 212 222 242 252 262 272 282 332 352 362 382 392 "
    "402 411 422 432 442 451 462 471 4a2 4f2 501 512 552 561 582 5d2 5e2 5f2 602 612 622 631 642 "
    "652 781 792 7a1 7b1 7c1 7d1 7e1 801 882 892 8b2 8c2 8d2 942 962 972 981 99b3 9ab3 9bb3 9db3 "
    "adb2 aeb2 b0b3 b1b3 d61",
};
/* Table per family code (-1: none), and the status registers a SMBALERT_MASK entry covers. */
static const signed char readall_table[15] = {0, 2, 3, 6, -1, 10, 5, -1, 0, 12, 4, -1, -1, -1, 11};
static const unsigned char readall_masks[] = {5, 5, 0, 6, 0, 6, 5, 5, 5, 5, 6, 6, 6};

/* The mask a SMBALERT_MASK write [0x1B, reg, mask] left for status register reg; for the paged
 * families else the byte after that register's word, where the program keeps it. */
static int readall_mask(chip_t *c, int pidx, int reg)
{
    int a = pmb_backing(c, pidx, 0x1B);
    const unsigned char *m = a >= 0 ? c->regs + a : c->store[pidx][c->pmbpage[pidx] % PMBPAGES][0x1B].data;
    if (m[0] == reg) return m[1];
    a = pmb_backing(c, pidx, reg);
    return a >= 0 ? c->regs[a + 1] : 0;
}

/* fam, pmb8, loop, variant: per command of the family's table its code, then (unless write-only)
 * status 0 and the bytes a read of it returns (a block read: count and data), or for
 * SMBALERT_MASK per status register status 0, count 1 and the mask.  The paged families read at
 * PAGE = loop; on the others each loop has its own address, read at the PAGE it holds. */
static void read_all(const unsigned char *a, int n)
{
    int pidx, t, page, last;
    chip_t *c;
    if (n < 4 || a[0] > 14 || (t = readall_table[a[0]]) < 0) return;
    if (!(c = find_chip(a[1] >> 1, &pidx)) || pidx < 0) return;
    if (a[0] == 8 && a[3] == 1) t = 1;
    if (a[0] == 3) t = (a[3] == 2 ? 8 : 6) + (a[2] >= 4);
    page = c->pmbpage[pidx];
    last = c->pmblast[pidx];
    if (c->pages > 1) c->pmbpage[pidx] = a[2];
    for (const char *p = readall_tables[t]; *p; p += strcspn(p, " "), p += strspn(p, " ")) {
        char hex[3] = {p[0], p[1], 0};
        unsigned char cmd = (unsigned char)strtol(hex, NULL, 16);
        put(cmd);
        if (p[2] == 'w') continue;
        if (p[2] == 'm') {
            for (int s = 0; s < readall_masks[t]; s++) {
                put(0);
                put(1);
                put(readall_mask(c, pidx, s < 5 ? 0x7A + s : 0x80));
            }
            continue;
        }
        put(0);
        pmb_read(c, pidx, &cmd, 1, p[2] == 'b' ? p[3] - '0' + 1 : p[2] - '0');
    }
    c->pmbpage[pidx] = page;
    c->pmblast[pidx] = last;
}

/* ---- one request frame ---- */

static void request(int cmd, const unsigned char *a, int n)
{
    int pidx, pos, status = 0;
    chip_t *c;
    const char *part = getenv("SIUSBXP_PART");

    replylen = 0;
    switch (cmd) {
    case 0x01:  /* build number: major, part, revision, minor */
        put(1); put(0); put(part ? atoi(part) : 3); put(1); put(8); put(0);
        break;
    case 0x21:  /* bus voltage reading, above 392 is 3.3 V */
        put(660 & 0xFF); put(660 >> 8); put(0); put(0);
        break;
    case 0x1F:  /* enable pin, bit 7 = high */
        put(0x80);
        break;
    case 0x02:  /* read the whole 256-byte map (then the family's extra bytes) */
        if (n < 2) break;
        c = find_chip(a[1] >> 1, &pidx);
        put(c ? 0 : 1);
        for (int i = 0; i < 256; i++) put(c ? reg_get(c, i) : 0xFF);
        break;
    case 0x03:  /* write: a8, n, data */
        if (n < 2) break;
        put(bus(a[0], a + 2, n - 2 < a[1] ? n - 2 : a[1], -1));
        break;
    case 0x04:  /* receive: a8|1, nR */
        if (n < 2) break;
        put(0);
        reply[0] = (unsigned char)bus(a[0], a, 0, a[1]);
        break;
    case 0x05:  /* write-read: a8, nR, nW, data */
        if (n < 3) break;
        put(0);
        reply[0] = (unsigned char)bus(a[0], a + 3, n - 3 < a[2] ? n - 3 : a[2], a[1]);
        break;
    case 0x06:  /* block write: a8, nLo, nHi, start, data */
        if (n < 4) break;
        c = find_chip(a[0] >> 1, &pidx);
        if (c && pidx < 0) i2c_write(c, a + 3, n - 3);
        put(c ? 0 : 1);
        break;
    case 0x07:  /* board status */
        status_poll(a, n, 1);
        break;
    case 0x0E:  /* device status */
        status_poll(a, n, 0);
        break;
    case 0x09:  /* multiple transactions: mode, count, records */
        if (n < 2) break;
        put(0);
        pos = 2;
        for (int r = 0; r < a[1] && pos + 1 < n; r++) {
            int a8 = a[pos], nw = a[pos + 1];
            if (pos + 2 + nw > n) break;
            if (a8 & 1) {
                int nr = pos + 2 + nw < n ? a[pos + 2 + nw] : 0;
                status |= bus(a8, a + pos + 2, nw, nr);
                pos += 3 + nw;
            } else {
                status |= bus(a8, a + pos + 2, nw, -1);
                pos += 2 + nw;
            }
        }
        reply[0] = (unsigned char)status;
        break;
    case 0x0B:  /* bus scan: 0 skips the reserved addresses */
        scan(n > 0 && a[0] != 0);
        break;
    case 0x0C:  /* read whole pages: a8, nPages, pages */
        if (n < 2) break;
        c = find_chip(a[0] >> 1, &pidx);
        put(c && pidx < 0 ? 0 : 1);
        for (int p = 0; p < a[1] && 2 + p < n; p++) {
            int page = a[2 + p];
            for (int i = 0; i < 256; i++)
                put(c && page < c->pages ? (i == 0xFF && c->pages > 1 ? c->page : c->regs[page * 256 + i]) : 0);
        }
        break;
    case 0x0D:  /* write whole pages: a8, nPages, {page, 255 bytes} */
        if (n < 2) break;
        c = find_chip(a[0] >> 1, &pidx);
        pos = 2;
        for (int p = 0; p < a[1] && pos + 256 <= n; p++, pos += 256)
            if (c && pidx < 0 && a[pos] < c->pages) memcpy(c->regs + a[pos] * 256, a + pos + 1, 255);
        put(c && pidx < 0 ? 0 : 1);
        break;
    case 0x11:  /* FPGA register write: f8, reg, data */
        if (n >= 3) fpga[a[0] >> 1][a[1]] = a[2];
        break;
    case 0x12:  /* FPGA register read: f8, reg */
        if (n >= 2) put(fpga[a[0] >> 1][a[1]]);
        break;
    case 0x08:  /* read all PMBus commands of one loop: fam, pmb8, loop, variant */
        read_all(a, n);
        break;
    default:    /* 0x00, 0x0F, 0x10, 0x13-0x1D: nothing to report beyond zeros */
        break;
    }
}

/* ---- USBXpress entry points ---- */

/* Each count powers the chips on afresh from the current setting; with no chip configured there
 * is no dongle, and the program runs offline. */
int SI_GetNumDevices(int *numDevices)
{
    pthread_mutex_lock(&lock);
    for (int i = 0; i < nchips; i++) {
        free(chips[i].regs);
        free(chips[i].store);
    }
    nchips = 0;
    loaded = 0;
    load_config();
    *numDevices = nchips > 0 ? 1 : 0;
    pthread_mutex_unlock(&lock);
    return 0;
}

int SI_Open(int device, int *handle)
{
    if (device != 0) return 0xFF;
    pthread_mutex_lock(&lock);
    load_config();
    replylen = 0;
    pthread_mutex_unlock(&lock);
    *handle = 1;
    return 0;
}

int SI_Close(int handle)
{
    (void)handle;
    return 0;
}

int SI_SetTimeouts(int readTimeout, int writeTimeout)
{
    (void)readTimeout;
    (void)writeTimeout;
    return 0;
}

int SI_FlushBuffers(int handle, unsigned char flushTransmit, unsigned char flushReceive)
{
    (void)handle;
    (void)flushTransmit;
    pthread_mutex_lock(&lock);
    if (flushReceive) replylen = 0;
    pthread_mutex_unlock(&lock);
    return 0;
}

int SI_Write(int handle, unsigned char *buffer, int count, int *written, int overlapped)
{
    (void)handle;
    (void)overlapped;
    pthread_mutex_lock(&lock);
    load_config();
    if (count >= 3 && (buffer[0] | buffer[1] << 8) == count - 2) request(buffer[2], buffer + 3, count - 3);
    else replylen = 0;
    pthread_mutex_unlock(&lock);
    *written = count;
    return 0;
}

int SI_Read(int handle, unsigned char *buffer, int count, int *read, int overlapped)
{
    (void)handle;
    (void)overlapped;
    pthread_mutex_lock(&lock);
    for (int i = 0; i < count; i++) buffer[i] = i < replylen ? reply[i] : 0;
    replylen = 0;
    pthread_mutex_unlock(&lock);
    *read = count;
    return 0;
}
