/*
 * Stand-in for FTDI's D2XX driver and the board behind it, which can't be had here. It is built
 * into libftd2xx.so, the name under which Mono finds "ftd2xx.dll". A board is attached only while
 * the environment variable FTD2XX_SERIAL is set, and that is its serial number. FT_Write prints
 * each buffer as one line of hex bytes on standard error: the pin states the program drove.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define FT_OK 0
#define FT_INVALID_HANDLE 1
#define FT_DEVICE_NOT_FOUND 2
#define FT_LIST_NUMBER_ONLY 0x80000000u
#define FT_OPEN_BY_SERIAL_NUMBER 1

typedef unsigned int FT_STATUS;
typedef void *FT_HANDLE;

static int board;
static int is_open;

static FT_STATUS open_board(FT_HANDLE *handle)
{
    if (!getenv("FTD2XX_SERIAL"))
        return FT_DEVICE_NOT_FOUND;
    is_open = 1;
    *handle = &board;
    return FT_OK;
}

static int valid(FT_HANDLE handle)
{
    return is_open && handle == &board;
}

FT_STATUS FT_ListDevices(void *arg1, void *arg2, unsigned int flags)
{
    if (flags == FT_LIST_NUMBER_ONLY)
        *(unsigned int *)arg1 = getenv("FTD2XX_SERIAL") ? 1 : 0;
    return FT_OK;
}

FT_STATUS FT_Open(int device, FT_HANDLE *handle)
{
    return device == 0 ? open_board(handle) : FT_DEVICE_NOT_FOUND;
}

FT_STATUS FT_OpenEx(void *arg1, unsigned int flags, FT_HANDLE *handle)
{
    const char *serial = getenv("FTD2XX_SERIAL");
    if (flags != FT_OPEN_BY_SERIAL_NUMBER || !serial || strcmp(serial, arg1) != 0)
        return FT_DEVICE_NOT_FOUND;
    return open_board(handle);
}

FT_STATUS FT_SetBitMode(FT_HANDLE handle, unsigned char mask, unsigned char mode)
{
    return valid(handle) ? FT_OK : FT_INVALID_HANDLE;
}

FT_STATUS FT_SetBaudRate(FT_HANDLE handle, unsigned int baud)
{
    return valid(handle) ? FT_OK : FT_INVALID_HANDLE;
}

FT_STATUS FT_Write(FT_HANDLE handle, void *buffer, unsigned int size, unsigned int *written)
{
    if (!valid(handle))
        return FT_INVALID_HANDLE;
    for (unsigned int i = 0; i < size; i++)
        fprintf(stderr, i ? " %02x" : "%02x", ((unsigned char *)buffer)[i]);
    fprintf(stderr, "\n");
    *written = size;
    return FT_OK;
}

FT_STATUS FT_Close(FT_HANDLE handle)
{
    if (!valid(handle))
        return FT_INVALID_HANDLE;
    is_open = 0;
    return FT_OK;
}
