/* Stand-in for the FTDI D2XX driver (libftd2xx.so) and the relay boards on it, for running and
 * testing the program without the hardware. It has only the five calls the program makes.
 * The boards connected now are the lines of the file named in FTD2XX_DEVICES, one serial number a
 * line, read at each call. Each open, close, bit mode and write is printed as a line naming the
 * board, to standard error or appended to the file named in FTD2XX_LOG. */
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define FT_OK 0
#define FT_INVALID_HANDLE 1
#define FT_DEVICE_NOT_FOUND 2
#define FT_DEVICE_NOT_OPENED 3
#define FT_INVALID_PARAMETER 4
#define FT_OPEN_BY_SERIAL_NUMBER 1
#define FT_LIST_NUMBER_ONLY 0x80000000u
#define FT_LIST_BY_INDEX 0x40000000u
#define MAX_DEVICES 16

typedef struct {
    char serial[16];
    int open;
    unsigned char mask, mode, pins;
} board;

static board boards[MAX_DEVICES];

static int read_devices(char serials[][16])
{
    const char *path = getenv("FTD2XX_DEVICES");
    FILE *f = path ? fopen(path, "r") : NULL;
    char line[256];
    int count = 0;
    if (!f) return 0;
    while (count < MAX_DEVICES && fgets(line, sizeof line, f)) {
        line[strcspn(line, "\r\n")] = 0;
        if (!line[0]) continue;
        snprintf(serials[count++], 16, "%.15s", line);
    }
    fclose(f);
    return count;
}

static void report(const board *b, const char *format, ...)
{
    const char *path = getenv("FTD2XX_LOG");
    FILE *f = path ? fopen(path, "a") : stderr;
    va_list args;
    if (!f) return;
    fprintf(f, "%s ", b->serial);
    va_start(args, format);
    vfprintf(f, format, args);
    va_end(args);
    fputc('\n', f);
    if (f != stderr) fclose(f);
}

static board *open_board(void *handle)
{
    for (int i = 0; i < MAX_DEVICES; i++)
        if (handle == &boards[i] && boards[i].open) return &boards[i];
    return NULL;
}

int FT_ListDevices(void *arg1, void *arg2, uint32_t flags)
{
    char serials[MAX_DEVICES][16];
    int count = read_devices(serials);
    if (flags & FT_LIST_NUMBER_ONLY) {
        *(uint32_t *)arg1 = count;
        return FT_OK;
    }
    if (!(flags & FT_LIST_BY_INDEX) || !(flags & FT_OPEN_BY_SERIAL_NUMBER)) return FT_INVALID_PARAMETER;
    uint32_t index = (uint32_t)(uintptr_t)arg1;
    if (index >= (uint32_t)count) return FT_DEVICE_NOT_FOUND;
    strcpy(arg2, serials[index]);
    return FT_OK;
}

int FT_OpenEx(const char *serial, uint32_t flags, void **handle)
{
    char serials[MAX_DEVICES][16];
    int count = read_devices(serials), i;
    if (flags != FT_OPEN_BY_SERIAL_NUMBER) return FT_INVALID_PARAMETER;
    for (i = 0; i < count && strcmp(serials[i], serial); i++) {}
    if (i == count) return FT_DEVICE_NOT_FOUND;
    board *free_slot = NULL;
    for (i = 0; i < MAX_DEVICES; i++) {
        if (boards[i].open && !strcmp(boards[i].serial, serial)) return FT_DEVICE_NOT_OPENED;
        if (!boards[i].open && !free_slot) free_slot = &boards[i];
    }
    if (!free_slot) return FT_DEVICE_NOT_OPENED;
    memset(free_slot, 0, sizeof *free_slot);
    snprintf(free_slot->serial, 16, "%.15s", serial);
    free_slot->open = 1;
    *handle = free_slot;
    report(free_slot, "open");
    return FT_OK;
}

int FT_Close(void *handle)
{
    board *b = open_board(handle);
    if (!b) return FT_INVALID_HANDLE;
    b->open = 0;
    report(b, "close");
    return FT_OK;
}

int FT_SetBitMode(void *handle, unsigned char mask, unsigned char mode)
{
    board *b = open_board(handle);
    if (!b) return FT_INVALID_HANDLE;
    b->mask = mask;
    b->mode = mode;
    report(b, "bitmode mask %d mode %d", mask, mode);
    return FT_OK;
}

int FT_Write(void *handle, unsigned char *buffer, uint32_t size, uint32_t *written)
{
    board *b = open_board(handle);
    if (!b) return FT_INVALID_HANDLE;
    if (size > 0) b->pins = buffer[size - 1] & b->mask;
    *written = size;
    report(b, "pins %d", b->pins);
    return FT_OK;
}
