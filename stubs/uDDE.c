/* Stand-in for the DT4800 unit and its USB driver (uDDE.dll), built to libuDDE.so.
 * It is not the maker's driver: it keeps each unit's state in memory and answers the calls the
 * program makes. Units come from UDDE_DEVICES ("MODEL:SERIAL[:MODE]", comma-separated, MODE 0
 * normal, 1 bootloader; unset: one DT4800 in normal mode; empty: none). With UDDE_LOG set, each
 * call appends a line, its name and arguments, to that file. UDDE_STUCK names a part that stops
 * answering: "reboot" (a unit stays in its mode) or "flash" (the flash controller stays busy). */
#include <math.h>
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

#define MAXUNITS 256
#define MAXHANDLES 16
#define CHANNELS 16384
#define FLASHSIZE 0x1000000u
#define FLASHBA 0xFFFE0000u

typedef struct {
    uint32_t id;
    char sn[16];
    char desc[64];
} usbitem;

typedef struct {
    char model[64], serial[16];
    int listed;
    uint32_t mode;
    uint16_t cal[32];
    uint32_t regs[64];     /* other registers, by address modulo 64 */
    int unlocked, armed;   /* flash controller: key sent, 1 written to its base */
    uint32_t flashaddr, bootaddr, page[64];
    uint8_t *flash;
    int tbmode, rate, emode, amplitude, rise, tau, noise1, noise2;
    int gain, offset, invert, filter, trigger, dolen, delay, output;
    uint32_t spectrum[CHANNELS];
    double counted, last;
} unit;

static unit units[MAXUNITS];
static int nunits;
static int attached[MAXHANDLES]; /* handle -> unit index + 1, 0 when free */

static void logcall(const char *fmt, ...) {
    const char *path = getenv("UDDE_LOG");
    if (!path || !*path) return;
    FILE *f = fopen(path, "a");
    if (!f) return;
    va_list ap;
    va_start(ap, fmt);
    vfprintf(f, fmt, ap);
    va_end(ap);
    fputc('\n', f);
    fclose(f);
}

static int stuck(const char *part) {
    const char *env = getenv("UDDE_STUCK");
    return env && !strcmp(env, part);
}

static double now(void) {
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec + t.tv_nsec / 1e9;
}

static unit *find(const char *serial) {
    for (int i = 0; i < nunits; i++)
        if (!strcmp(units[i].serial, serial)) return &units[i];
    return NULL;
}

/* Reads UDDE_DEVICES again: a unit seen before keeps its state, the others are added. */
static void plugged(void) {
    const char *env = getenv("UDDE_DEVICES");
    char list[1024];
    snprintf(list, sizeof list, "%s", env ? env : "DT4800:DT4800001");
    for (int i = 0; i < nunits; i++) units[i].listed = 0;
    for (char *save, *item = strtok_r(list, ",", &save); item; item = strtok_r(NULL, ",", &save)) {
        char *model = strtok(item, ":"), *serial = strtok(NULL, ":"), *mode = strtok(NULL, ":");
        if (!serial) continue;
        unit *u = find(serial);
        if (!u && nunits < MAXUNITS) {
            u = &units[nunits++];
            memset(u, 0, sizeof *u);
            snprintf(u->serial, sizeof u->serial, "%s", serial);
            snprintf(u->model, sizeof u->model, "%s", model);
            u->mode = mode ? (uint32_t)atoi(mode) : 0;
            u->cal[16] = 65527; /* factory zero point: -9 */
            u->cal[17] = 24310; /* factory two-volt point */
            u->cal[18] = 1200;
            u->output = 1;
        }
        if (u) u->listed = 1;
    }
}

static unit *byhandle(int handle) {
    if (handle < 0 || handle >= MAXHANDLES || !attached[handle]) return NULL;
    return &units[attached[handle] - 1];
}

#define UNIT(h)                   \
    unit *u = byhandle(h);        \
    if (!u) return 1;

int NI_USBEnumerate(usbitem *buffer, uint32_t *count) {
    plugged();
    uint32_t n = 0;
    for (int i = 0; i < nunits; i++) {
        if (!units[i].listed) continue;
        memset(&buffer[n], 0, sizeof *buffer);
        buffer[n].id = i;
        strncpy(buffer[n].sn, units[i].serial, sizeof buffer[n].sn - 1);
        strncpy(buffer[n].desc, units[i].model, sizeof buffer[n].desc - 1);
        n++;
    }
    *count = n;
    logcall("NI_USBEnumerate %u", n);
    return 0;
}

int NI_AttachNewDevice(int model, const char *serial, int a, int b, int *handle) {
    plugged();
    unit *u = find(serial);
    logcall("NI_AttachNewDevice %d %s %d %d", model, serial, a, b);
    if (!u || !u->listed) return 1;
    for (int h = 0; h < MAXHANDLES; h++)
        if (!attached[h]) {
            attached[h] = (int)(u - units) + 1;
            u->last = now();
            *handle = h;
            return 0;
        }
    return 1;
}

int NI_DeleteDevice(int handle) {
    logcall("NI_DeleteDevice %d", handle);
    UNIT(handle);
    (void)u;
    attached[handle] = 0;
    return 0;
}

int CheckRunningMode(uint32_t *mode, int handle) {
    UNIT(handle);
    *mode = u->mode;
    return 0;
}

int IsActivated(uint32_t *activated, uint32_t *mode, int handle) {
    logcall("IsActivated %d", handle);
    UNIT(handle);
    *activated = 0; /* this stand-in never reports a unit as activated */
    *mode = u->mode;
    return 0;
}

int ActiveteGetUID(uint32_t *uid, uint32_t *uid2, int handle) {
    UNIT(handle);
    uint32_t h = 2166136261u; /* FNV-1a of the serial */
    for (const char *c = u->serial; *c; c++) h = (h ^ (uint8_t)*c) * 16777619u;
    *uid = h;
    *uid2 = (h >> 8 ^ h * 31) & 0xFFFFFF;
    return 0;
}

int SECReadWord(int address, int *value, int handle, int channel) {
    UNIT(handle);
    *value = u->cal[address & 31];
    logcall("SECReadWord %d %d %d %d", address, *value, handle, channel);
    return 0;
}

int SECWriteWord(int address, int value, int handle, int channel) {
    logcall("SECWriteWord %d %d %d %d", address, value, handle, channel);
    UNIT(handle);
    u->cal[address & 31] = (uint16_t)value;
    return 0;
}

int HardwareInfo(uint32_t *hwrev, uint32_t *fwrev, uint32_t *options, int handle) {
    UNIT(handle);
    *hwrev = 0x4800;
    *fwrev = u->mode ? 0x0100 : 0x0213;
    *options = 0x3;
    return 0;
}

int Reboot(int mode, int handle) {
    logcall("Reboot %d %d", mode, handle);
    UNIT(handle);
    if (!stuck("reboot")) u->mode = mode ? 1 : 0;
    u->unlocked = u->armed = 0;
    return 0;
}

int NI_DHA_ReadReg(uint32_t *value, uint32_t address, int handle, int channel) {
    UNIT(handle);
    (void)channel;
    if (address == 0xFFFE0006u)
        *value = u->mode == 1 ? 0x5A000000u : 0;
    else if (address == FLASHBA + 0xFF)
        *value = u->mode == 1 ? 0xABBA1983u : 0;
    else if (address == FLASHBA)
        *value = u->unlocked ? 1 : 0;
    else if (address == 0)
        *value = stuck("flash") ? 0x100 : 0; /* busy bits: a flash operation ends within its call */
    else
        *value = u->regs[address & 63];
    return 0;
}

int NI_DHA_WriteReg(uint32_t value, uint32_t address, int handle, int channel) {
    UNIT(handle);
    (void)channel;
    if (address == 0xFFFE0005u) {
        u->unlocked = u->mode == 1 && value == 0xABBA5511u;
        logcall("NI_DHA_WriteReg %08X %08X %d", value, address, handle);
    } else if (address == 0xFFFE0001u) {
        u->flashaddr = value;
    } else if (address >= 0xFFFE0200u && address < 0xFFFE0240u) {
        u->page[address - 0xFFFE0200u] = value;
    } else if (address == 0xFFFE0004u) {
        u->bootaddr = value;
    } else if (address == 0xFFFE0003u && value == 1) {
        u->mode = 0;
        u->unlocked = 0;
        logcall("Restart from flash %08X", u->bootaddr);
    } else if (address == FLASHBA && u->unlocked) {
        if (!u->flash) u->flash = malloc(FLASHSIZE), memset(u->flash, 0xFF, FLASHSIZE);
        if (value == 1) {
            u->armed = 1;
        } else if (u->armed && value == 3) {
            uint32_t block = u->flashaddr & ~0xFFFFu;
            if (block < FLASHSIZE) memset(u->flash + block, 0xFF, 0x10000);
            logcall("Erase %08X", block);
            u->armed = 0;
        } else if (u->armed && value == 4) {
            uint32_t at = u->flashaddr;
            if (at + sizeof u->page <= FLASHSIZE) memcpy(u->flash + at, u->page, sizeof u->page);
            logcall("Program %08X %08X", at, u->page[0]);
            u->armed = 0;
        }
    } else {
        u->regs[address & 63] = value;
    }
    return 0;
}

int ConfigureTimebase(int mode, int rate, int handle, int channel) {
    logcall("ConfigureTimebase %d %d %d %d", mode, rate, handle, channel);
    UNIT(handle);
    u->tbmode = mode;
    u->rate = rate;
    return 0;
}

int SetupEnergyProperties(int mode, int amplitude, int reserved, int handle, int channel) {
    logcall("SetupEnergyProperties %d %d %d %d %d", mode, amplitude, reserved, handle, channel);
    UNIT(handle);
    u->emode = mode;
    u->amplitude = amplitude;
    return 0;
}

int ConfigureDRC(int rise, int tau, int handle, int channel) {
    logcall("ConfigureDRC %d %d %d %d", rise, tau, handle, channel);
    UNIT(handle);
    u->rise = rise;
    u->tau = tau;
    return 0;
}

int ConfigureNOISE(int noise1, int noise2, int handle, int channel) {
    logcall("ConfigureNOISE %d %d %d %d", noise1, noise2, handle, channel);
    UNIT(handle);
    u->noise1 = noise1;
    u->noise2 = noise2;
    return 0;
}

int ConfigureGeneral(int gain, int offset, int invert, int filter, int handle, int channel) {
    logcall("ConfigureGeneral %d %d %d %d %d %d", gain, offset, invert, filter, handle, channel);
    UNIT(handle);
    u->gain = gain;
    u->offset = offset;
    u->invert = invert;
    u->filter = filter;
    return 0;
}

int ConfigureDIO(int trigger, int length, int delay, int handle, int channel) {
    logcall("ConfigureDIO %d %d %d %d %d", trigger, length, delay, handle, channel);
    UNIT(handle);
    u->trigger = trigger;
    u->dolen = length;
    u->delay = delay;
    return 0;
}

int EnableOutput(int enable, int handle, int channel) {
    logcall("EnableOutput %d %d %d", enable, handle, channel);
    UNIT(handle);
    u->output = enable != 0;
    return 0;
}

/* Logs the channels that hold counts, as channel:count. */
int WriteSpectrum(const uint32_t *counts, int length, int handle, int channel) {
    UNIT(handle);
    if (length > CHANNELS) length = CHANNELS;
    memset(u->spectrum, 0, sizeof u->spectrum);
    memcpy(u->spectrum, counts, length * sizeof *counts);
    const char *path = getenv("UDDE_LOG");
    FILE *f = path && *path ? fopen(path, "a") : NULL;
    if (!f) return 0;
    fprintf(f, "WriteSpectrum %d %d %d", length, handle, channel);
    for (int i = 0; i < length; i++)
        if (counts[i]) fprintf(f, " %d:%u", i, counts[i]);
    fputc('\n', f);
    fclose(f);
    return 0;
}

/* Input rate from the time base (rate in counts per second; none in external mode or with the
 * output off); the output rate loses what falls within one pulse (rise + decay) of the last. */
int GetStat(uint32_t *icr, uint32_t *ocr, uint64_t *total, uint32_t *live, int handle, int channel) {
    UNIT(handle);
    (void)channel;
    double in = u->output && u->tbmode != 2 ? u->rate : 0;
    double dead = (u->rise / 50.0 + u->tau / 100.0) * 1e-6;
    double out = u->tbmode == 1 ? in * exp(-in * dead) : in;
    double t = now();
    u->counted += out * (t - u->last);
    u->last = t;
    *icr = (uint32_t)in;
    *ocr = (uint32_t)out;
    *total = (uint64_t)u->counted;
    *live = in > 0 ? (uint32_t)(100 * out / in) : 100;
    return 0;
}
