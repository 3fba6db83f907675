/*
 * Stand-in for the FTDI D2XX driver library, with a plain 14-bit-core (mid-range)
 * PIC behind its pins. It is used because no programmer hardware and no driver
 * exist on these machines. It offers one device that only works in synchronous
 * bit-bang mode (FT_SetBitMode mode 4) and a chip model that speaks ICSP.
 *
 * Build (from the repository root):
 *   gcc -shared -fPIC -O2 -o stubs/ftd2xx/libftd2xx.so stubs/ftd2xx/ftd2xx.c
 *
 * Environment variables:
 *   FTD2XX_STUB_SERIAL       serial number reported. Default "FT000001". The HVP
 *                            search wants a serial that starts with "HV"; the
 *                            searches for any FTDI device take every serial. A serial
 *                            that starts with "LV" marks the program's own LVP
 *                            programmer, which the program also takes as its
 *                            registration key: the stand-in is never that key, so
 *                            under such a serial it reports no device.
 *   FTD2XX_STUB_DESCRIPTION  description reported. Default "USB <-> Serial".
 *   FTD2XX_STUB_OTHER_SERIAL serial number of a second device, listed after the chip's
 *                            with the same description, with nothing behind it: opening
 *                            it answers FT_DEVICE_NOT_OPENED. Unset: no second device.
 *   FTD2XX_STUB_PINS         which bit is which line, as "name=bit,..." with the names
 *                            clock, to_chip (data PC->chip), from_chip (data
 *                            chip->PC, an input pin) and mode (the line whose rise
 *                            puts the chip into programming mode and whose fall takes
 *                            it out: Vpp, MCLR or PGM). A "!" before the bit number
 *                            means the line is inverted at the pin (bit set = line
 *                            low). Names left out keep their default.
 *                            Default (HVP map: bit0 data from chip, bit1 clock,
 *                            bit3 MCLR inverted, bit4 data to chip, bit5 Vpp on,
 *                            bit6 Vdd off, bit7 HVP disable):
 *                              clock=1,to_chip=4,from_chip=0,mode=5
 *                            "LVP-245" preset (D0 Vpp inverted, D1 data out inverted,
 *                            D2 clock inverted, D3 PGM inverted, D4 data in; the rise
 *                            of PGM enters low-voltage programming):
 *                              clock=!2,to_chip=4,from_chip=!1,mode=!3
 *   FTD2XX_STUB_DEVICE_ID    14-bit word read at 2006h, in hex. Default 1060.
 *   FTD2XX_STUB_MEMORY       path of a text file that holds the chip's memory. It is
 *                            loaded by FT_OpenEx and saved by FT_Close and whenever
 *                            programming mode is left. One line per word that is not
 *                            erased: "P 03FF 3480" (program word), "C 2007 3F10"
 *                            (configuration area 2000h-201Fh; 2006h, the device ID,
 *                            is not stored), "E 12 AB" (data EEPROM byte). A missing
 *                            file is a blank chip. Unset: memory is kept in RAM only.
 *
 * Pins: for every byte written, the pin state sampled just before that byte is
 * applied goes to the receive queue: (last byte written & output mask) | input pins,
 * where the from_chip pin shows the chip's data-out level and other inputs read 1.
 * A line that is not an output is low for the chip.
 *
 * Chip: 8192 program words, configuration area 2000h-201Fh, 256 EEPROM bytes.
 * Commands are 6 bits LSB first, latched on the falling clock edge. 00/02/03 take
 * 16 data clocks in (start bit, 14 bits LSB first, stop bit; latched on falling
 * edges); 04/05 drive bit k-1 of the word from the rising edge of clock k (k=1..14)
 * and 0 on clocks 0 and 15.
 */
#include "modemlines.c"   /* must come first: it defines _GNU_SOURCE */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

enum { FT_OK = 0, FT_INVALID_HANDLE = 1, FT_DEVICE_NOT_FOUND = 2,
       FT_DEVICE_NOT_OPENED = 3, FT_IO_ERROR = 4, FT_INVALID_PARAMETER = 6 };

#define HANDLE 1
#define RXCAP (256u * 1024u)
#define NPROG 0x2000u
#define CFG0 0x2000u

/* ---------- device and pin state ---------- */
static int opened;
static uint8_t mask, bitmode, outbyte;
static uint8_t rxq[RXCAP];
static uint32_t rxhead, rxcount;

enum { L_CLOCK, L_TO, L_FROM, L_MODE, NLINES };
static const char *const line_names[NLINES] = { "clock", "to_chip", "from_chip", "mode" };
static int pin_bit[NLINES], pin_inv[NLINES];
static int lv_clock, lv_mode;           /* line levels as the chip last saw them */

/* ---------- chip state ---------- */
static int mem_ready;
static uint16_t prog[NPROG], cfg[32], devid = 0x1060;
static uint8_t ee[256];
static int inprog, dout;                /* in programming mode; data-out level */
static uint32_t pc;
static int phase;                       /* 0 command, 1 data in, 2 data out */
static uint32_t nbits, shreg, outword, cmd, prev1, prev2;
static int cfg_lat_ok, ee_lat_ok, nplat;
static uint16_t cfg_lat;
static uint8_t ee_lat;
static struct { uint32_t addr; uint16_t val; } plat[32];

static const char *env_or(const char *name, const char *def)
{
    const char *v = getenv(name);
    return (v && *v) ? v : def;
}

static const char *serial(void) { return env_or("FTD2XX_STUB_SERIAL", "FT000001"); }
static int present(void) { return strncmp(serial(), "LV", 2) != 0; }
static const char *other(void) { return env_or("FTD2XX_STUB_OTHER_SERIAL", ""); }

/* ---------- memory ---------- */
static void erase_prog(void) { for (uint32_t i = 0; i < NPROG; i++) prog[i] = 0x3FFF; }
static void erase_cfg(void) { for (int i = 0; i < 32; i++) cfg[i] = 0x3FFF; }
static void erase_ee(void) { memset(ee, 0xFF, sizeof ee); }

static void mem_load(void)
{
    const char *path = getenv("FTD2XX_STUB_MEMORY");
    if (!mem_ready || (path && *path)) {
        erase_prog(); erase_cfg(); erase_ee();
        mem_ready = 1;
    }
    if (!path || !*path) return;
    FILE *f = fopen(path, "r");
    if (!f) return;
    char line[128], kind;
    unsigned a, v;
    while (fgets(line, sizeof line, f)) {
        if (sscanf(line, " %c %x %x", &kind, &a, &v) != 3) continue;
        if ((kind == 'P' || kind == 'p') && a < NPROG) prog[a] = v & 0x3FFF;
        else if ((kind == 'C' || kind == 'c') && a >= CFG0 && a < CFG0 + 32 && a != CFG0 + 6)
            cfg[a - CFG0] = v & 0x3FFF;
        else if ((kind == 'E' || kind == 'e') && a < 256) ee[a] = v & 0xFF;
    }
    fclose(f);
}

static void mem_save(void)
{
    const char *path = getenv("FTD2XX_STUB_MEMORY");
    if (!path || !*path || !mem_ready) return;
    char tmp[4096];
    snprintf(tmp, sizeof tmp, "%s.tmp", path);
    FILE *f = fopen(tmp, "w");
    if (!f) return;
    for (uint32_t i = 0; i < NPROG; i++)
        if (prog[i] != 0x3FFF) fprintf(f, "P %04X %04X\n", (unsigned)i, prog[i]);
    for (uint32_t i = 0; i < 32; i++)
        if (i != 6 && cfg[i] != 0x3FFF) fprintf(f, "C %04X %04X\n", (unsigned)(CFG0 + i), cfg[i]);
    for (uint32_t i = 0; i < 256; i++)
        if (ee[i] != 0xFF) fprintf(f, "E %02X %02X\n", (unsigned)i, ee[i]);
    if (fclose(f) != 0 || rename(tmp, path) != 0) remove(tmp);
}

static uint16_t read_word(uint32_t a)
{
    if (a < CFG0) return prog[a & (NPROG - 1)];
    a = (a - CFG0) & 0x1F;
    return a == 6 ? devid : cfg[a];
}

static void write_word(uint32_t a, uint16_t v)
{
    if (a < CFG0) prog[a & (NPROG - 1)] = v & 0x3FFF;
    else if (((a - CFG0) & 0x1F) != 6) cfg[(a - CFG0) & 0x1F] = v & 0x3FFF;
}

/* ---------- chip model ---------- */
static void clear_latches(void) { cfg_lat_ok = ee_lat_ok = 0; nplat = 0; }

static void enter_prog(void)
{
    inprog = 1; pc = 0; phase = 0; nbits = shreg = 0; dout = 0;
    prev1 = prev2 = 0xFF;
    clear_latches();
}

static void leave_prog(void)
{
    if (!inprog) return;
    inprog = 0; dout = 0; phase = 0;
    clear_latches();
    mem_save();
}

/* Begin Programming: program-area latches are kept per address (parts with
 * multi-word write buffers load several words before one Begin); those in the
 * 32-word row of PC are written. The configuration and EEPROM latches are single
 * registers written at PC, as on the real parts. */
static void commit(void)
{
    if (pc < CFG0) {
        for (int i = 0; i < nplat; i++)
            if ((plat[i].addr & ~0x1Fu) == (pc & ~0x1Fu)) write_word(plat[i].addr, plat[i].val);
    } else if (cfg_lat_ok) {
        write_word(pc, cfg_lat);
    }
    if (ee_lat_ok) ee[pc & 0xFF] = ee_lat;
    clear_latches();
}

static void latch_word(uint16_t v)
{
    if (pc >= CFG0) { cfg_lat = v; cfg_lat_ok = 1; return; }
    for (int i = 0; i < nplat; i++)
        if (plat[i].addr == pc) { plat[i].val = v; return; }
    if (nplat == 32) { memmove(plat, plat + 1, sizeof plat[0] * 31); nplat = 31; }
    plat[nplat].addr = pc; plat[nplat].val = v; nplat++;
}

static void do_command(uint32_t c)
{
    int seq_erase = (c == 0x08 && prev1 == 0x07 && prev2 == 0x01);
    cmd = c; nbits = 0; shreg = 0; phase = 0;
    switch (c) {
    case 0x00: pc = CFG0; phase = 1; break;                 /* Load Configuration */
    case 0x02: case 0x03: phase = 1; break;                 /* Load Data (program / EEPROM) */
    case 0x04: outword = read_word(pc); phase = 2; break;   /* Read Data from Program Memory */
    case 0x05: outword = ee[pc & 0xFF]; phase = 2; break;   /* Read Data from Data Memory */
    case 0x06:                                              /* Increment Address */
        pc = pc < CFG0 ? (pc + 1) & (NPROG - 1) : CFG0 + ((pc + 1 - CFG0) & 0x1F);
        break;
    case 0x16: pc = 0; break;                               /* Reset Address */
    case 0x08:                                              /* Begin Erase/Programming */
        if (seq_erase) {    /* 01, 07, 08: old bulk erase, chosen by what is loaded / PC */
            if (pc >= CFG0) { erase_prog(); erase_cfg(); erase_ee(); }
            else if (ee_lat_ok) erase_ee();
            else erase_prog();
            clear_latches();
        } else {
            commit();
        }
        break;
    case 0x18: commit(); break;                             /* Begin Programming Only */
    case 0x09:                                              /* Bulk Erase Program Memory */
        erase_prog();
        if (pc >= CFG0) erase_cfg();
        clear_latches();
        break;
    case 0x0B: erase_ee(); clear_latches(); break;          /* Bulk Erase Data Memory */
    case 0x1F: erase_prog(); erase_cfg(); erase_ee(); clear_latches(); break; /* Chip Erase */
    case 0x11:                                              /* Row Erase Program Memory */
        if (pc < CFG0) for (uint32_t i = 0; i < 32; i++) prog[(pc & ~0x1Fu) + i] = 0x3FFF;
        clear_latches();
        break;
    default: break;         /* 01, 07, 0A, 0E, 17 and unknown commands: nothing */
    }
    prev2 = prev1; prev1 = c;
}

static void clock_rise(void)
{
    if (phase == 2)
        dout = (nbits >= 1 && nbits <= 14) ? (int)((outword >> (nbits - 1)) & 1) : 0;
}

static void clock_fall(int data)
{
    if (phase == 0) {
        shreg |= (uint32_t)data << nbits;
        if (++nbits == 6) do_command(shreg);
    } else if (phase == 1) {
        if (nbits >= 1 && nbits <= 14) shreg |= (uint32_t)data << (nbits - 1);
        if (++nbits == 16) {
            uint16_t v = shreg & 0x3FFF;
            if (cmd == 0x03) { ee_lat = v & 0xFF; ee_lat_ok = 1; }
            else latch_word(v);
            phase = 0; nbits = shreg = 0;
        }
    } else {
        if (++nbits == 16) { dout = 0; phase = 0; nbits = shreg = 0; }
    }
}

/* ---------- pins ---------- */
static int line_level(int l)
{
    int b = pin_bit[l];
    if (!((mask >> b) & 1) || (bitmode != 1 && bitmode != 4)) return 0; /* released */
    return ((outbyte >> b) & 1) ^ pin_inv[l];
}

static void apply_lines(void)
{
    int m = line_level(L_MODE), c = line_level(L_CLOCK);
    if (m && !lv_mode) enter_prog();
    else if (!m && lv_mode) leave_prog();
    else if (inprog && c != lv_clock) {
        if (c) clock_rise();
        else clock_fall(line_level(L_TO));
    }
    lv_mode = m; lv_clock = c;
}

static uint8_t sample_pins(void)
{
    uint8_t in = 0xFF;
    int b = pin_bit[L_FROM];
    in = (uint8_t)((in & ~(1u << b)) | ((unsigned)(dout ^ pin_inv[L_FROM]) << b));
    return (uint8_t)((outbyte & mask) | (in & ~mask));
}

static void rx_push(uint8_t b)
{
    if (rxcount == RXCAP) { rxhead = (rxhead + 1) % RXCAP; rxcount--; }
    rxq[(rxhead + rxcount) % RXCAP] = b;
    rxcount++;
}

static void parse_pins(void)
{
    static const int def_bit[NLINES] = { 1, 4, 0, 5 };
    for (int l = 0; l < NLINES; l++) { pin_bit[l] = def_bit[l]; pin_inv[l] = 0; }
    const char *s = getenv("FTD2XX_STUB_PINS");
    while (s && *s) {
        const char *eq = strchr(s, '='), *end = strchr(s, ',');
        if (!end) end = s + strlen(s);
        if (eq && eq < end) {
            const char *v = eq + 1;
            int inv = (*v == '!');
            if (inv) v++;
            if (*v >= '0' && *v <= '7')
                for (int l = 0; l < NLINES; l++)
                    if (strlen(line_names[l]) == (size_t)(eq - s) && !strncmp(s, line_names[l], eq - s)) {
                        pin_bit[l] = *v - '0'; pin_inv[l] = inv;
                    }
        }
        s = *end ? end + 1 : end;
        while (*s == ' ') s++;
    }
}

/* ---------- exported D2XX functions ---------- */
int32_t FT_ListDevices(void *pArg1, void *pArg2, uint32_t Flags)
{
    if (Flags & 0x80000000u) {
        if (!pArg1) return FT_INVALID_PARAMETER;
        *(uint32_t *)pArg1 = (uint32_t)present() + (*other() ? 1 : 0);
        return FT_OK;
    }
    if (Flags & 0x40000000u) {
        uint32_t index = (uint32_t)(uintptr_t)pArg1;
        const char *s;
        if (!pArg2) return FT_INVALID_PARAMETER;
        if (index == (uint32_t)present() && *other()) index = 2;   /* the second device */
        else if (index != 0 || !present()) return FT_DEVICE_NOT_FOUND;
        if (Flags & 1) s = index == 2 ? other() : serial();
        else if (Flags & 2) s = env_or("FTD2XX_STUB_DESCRIPTION", "USB <-> Serial");
        else return FT_INVALID_PARAMETER;
        snprintf((char *)pArg2, 64, "%s", s);
        return FT_OK;
    }
    return FT_INVALID_PARAMETER;
}

int32_t FT_OpenEx(const char *pArg1, uint32_t Flags, int32_t *pHandle)
{
    const char *want;
    if (!pArg1 || !pHandle) return FT_INVALID_PARAMETER;
    if (Flags == 1 && *other() && strcmp(pArg1, other()) == 0) return FT_DEVICE_NOT_OPENED;
    if (!present()) return FT_DEVICE_NOT_FOUND;
    if (Flags == 1) want = serial();
    else if (Flags == 2) want = env_or("FTD2XX_STUB_DESCRIPTION", "USB <-> Serial");
    else return FT_INVALID_PARAMETER;
    if (strcmp(pArg1, want) != 0) return FT_DEVICE_NOT_FOUND;
    if (opened) return FT_DEVICE_NOT_OPENED;            /* already open elsewhere */
    parse_pins();
    devid = (uint16_t)(strtoul(env_or("FTD2XX_STUB_DEVICE_ID", "1060"), NULL, 16) & 0x3FFF);
    mem_load();
    opened = 1; mask = 0; bitmode = 0; outbyte = 0;
    rxhead = rxcount = 0;
    inprog = 0; dout = 0; lv_mode = lv_clock = 0;
    *pHandle = HANDLE;
    return FT_OK;
}

#define CHECK(h) do { if ((h) != HANDLE || !opened) return FT_INVALID_HANDLE; } while (0)

int32_t FT_Close(int32_t h)
{
    CHECK(h);
    mask = 0; bitmode = 0;
    apply_lines();                                      /* lines released: leaves programming */
    mem_save();
    opened = 0;
    return FT_OK;
}

int32_t FT_SetBaudRate(int32_t h, uint32_t baud)
{
    CHECK(h);
    return baud ? FT_OK : FT_INVALID_PARAMETER;
}

int32_t FT_SetLatencyTimer(int32_t h, uint8_t ms)
{
    CHECK(h);
    (void)ms;
    return FT_OK;
}

int32_t FT_SetBitMode(int32_t h, uint8_t m, uint8_t mode)
{
    CHECK(h);
    mask = m; bitmode = mode;
    apply_lines();
    return FT_OK;
}

int32_t FT_Write(int32_t h, const uint8_t *buf, uint32_t n, uint32_t *written)
{
    CHECK(h);
    if (!buf && n) return FT_INVALID_PARAMETER;
    for (uint32_t k = 0; k < n; k++) {
        if (bitmode == 4) rx_push(sample_pins());
        outbyte = buf[k];
        apply_lines();
    }
    if (written) *written = n;
    return FT_OK;
}

int32_t FT_Read(int32_t h, uint8_t *buf, uint32_t n, uint32_t *got)
{
    CHECK(h);
    if (!buf && n) return FT_INVALID_PARAMETER;
    uint32_t k = n < rxcount ? n : rxcount;
    for (uint32_t i = 0; i < k; i++) buf[i] = rxq[(rxhead + i) % RXCAP];
    rxhead = (rxhead + k) % RXCAP;
    rxcount -= k;
    if (got) *got = k;
    return FT_OK;
}

int32_t FT_GetQueueStatus(int32_t h, uint32_t *rxBytes)
{
    CHECK(h);
    if (!rxBytes) return FT_INVALID_PARAMETER;
    *rxBytes = rxcount;
    return FT_OK;
}

int32_t FT_Purge(int32_t h, uint32_t m)
{
    CHECK(h);
    if (m & 1) rxhead = rxcount = 0;
    return FT_OK;
}

int32_t FT_ResetDevice(int32_t h)
{
    CHECK(h);
    rxhead = rxcount = 0;
    return FT_OK;
}
