/*
 * Stand-in for FTD2XX.DLL, the FTDI D2XX driver, together with the FTDI USB programmer and the
 * PDCIS-A02T unit behind it. It exports the driver functions that DalveLin declares and answers as
 * the unit does: every command byte is acknowledged with 0x3D, then its payload is read or its reply
 * is queued for FT_Read.
 *
 * Set before the link opens (FT_Open):
 *   UNIT_EEPROM  file that keeps the unit's 512-byte EEPROM (all 0xFF on a new unit)
 *   UNIT_DATA    live data bytes as hex text from address 0; zero where none is given
 *   UNIT_IDENT   the 9 identity bytes as hex text (device number low byte first, boot version,
 *                4 software version bytes, 2 data version bytes)
 *   UNIT_LINK    "none": no programmer; "silent": the unit never answers
 *
 * Build: gcc -shared -fPIC -o libftd2xx_unit.so ftd2xx.c
 */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

enum { FT_OK = 0, FT_INVALID_HANDLE = 1, FT_DEVICE_NOT_FOUND = 2 };

#define UNIT_HANDLE 1u
#define ACK 0x3D
#define EEPROM_SIZE 512
#define DATA_SIZE 256

static int opened, silent, rts;
static uint8_t eeprom[EEPROM_SIZE], data[DATA_SIZE], ident[9];
static int eeprom_loaded;
static uint8_t queue[256];
static uint32_t queued;
static uint16_t address;
static uint8_t command;   /* command whose payload is still to come */
static int payload_left, payload_count;

static void hex_bytes(const char *text, uint8_t *bytes, size_t size)
{
    unsigned value;
    size_t i;
    for (i = 0; text && i < size && sscanf(text + 2 * i, "%2x", &value) == 1; i++)
        bytes[i] = (uint8_t)value;
}

static void reply(uint8_t byte)
{
    if (queued < sizeof queue)
        queue[queued++] = byte;
}

static void save_eeprom(void)
{
    const char *path = getenv("UNIT_EEPROM");
    FILE *file = path ? fopen(path, "wb") : NULL;
    if (file) {
        fwrite(eeprom, 1, EEPROM_SIZE, file);
        fclose(file);
    }
}

static void open_unit(void)
{
    const char *link = getenv("UNIT_LINK");
    const char *path = getenv("UNIT_EEPROM");
    FILE *file = path ? fopen(path, "rb") : NULL;

    silent = link && strcmp(link, "silent") == 0;
    if (path || !eeprom_loaded)
        memset(eeprom, 0xFF, EEPROM_SIZE);
    if (file) {
        fread(eeprom, 1, EEPROM_SIZE, file);
        fclose(file);
    }
    eeprom_loaded = 1;

    memset(data, 0, DATA_SIZE);
    hex_bytes(getenv("UNIT_DATA"), data, DATA_SIZE);
    /* Device 435 (0x01B3), boot version 1, software 1.2.0.0, data version 1.0. */
    hex_bytes("B30101010200000100", ident, sizeof ident);
    hex_bytes(getenv("UNIT_IDENT"), ident, sizeof ident);

    queued = 0;
    address = 0;
    payload_left = 0;
    rts = 0;
}

/* One byte from the programmer to the unit. */
static void unit_receive(uint8_t byte)
{
    if (silent)
        return;

    if (payload_left) {
        payload_left--;
        switch (command) {
        case 0x61: /* set address, low byte first */
            if (payload_count++ == 0)
                address = byte;
            else
                address |= (uint16_t)(byte << 8);
            break;
        case 0x44: /* write EEPROM */
            eeprom[address++ % EEPROM_SIZE] = byte;
            save_eeprom();
            break;
        case 0x4D: /* write data */
            data[address++ % DATA_SIZE] = byte;
            break;
        case 0x43: /* command */
            fprintf(stderr, "unit: command %d\n", byte);
            break;
        }
        return;
    }

    command = byte;
    reply(ACK);
    switch (byte) {
    case 0x41:
        fprintf(stderr, "unit: apply new settings\n");
        break;
    case 0x69:
        for (size_t i = 0; i < sizeof ident; i++)
            reply(ident[i]);
        break;
    case 0x61:
        payload_left = 2;
        payload_count = 0;
        break;
    case 0x64:
        reply(eeprom[address++ % EEPROM_SIZE]);
        break;
    case 0x6D:
        reply(data[address++ % DATA_SIZE]);
        break;
    case 0x44:
    case 0x4D:
    case 0x43:
        payload_left = 1;
        break;
    }
}

#define CHECK_HANDLE(handle) \
    if (!opened || (handle) != UNIT_HANDLE) \
        return FT_INVALID_HANDLE

int FT_Open(int device, uint32_t *handle)
{
    const char *link = getenv("UNIT_LINK");

    opened = 0;
    if (device != 0 || (link && strcmp(link, "none") == 0))
        return FT_DEVICE_NOT_FOUND;
    open_unit();
    opened = 1;
    *handle = UNIT_HANDLE;
    return FT_OK;
}

int FT_SetBaudRate(uint32_t handle, uint32_t baud_rate)
{
    CHECK_HANDLE(handle);
    return FT_OK;
}

int FT_SetDataCharacteristics(uint32_t handle, uint8_t word_length, uint8_t stop_bits, uint8_t parity)
{
    CHECK_HANDLE(handle);
    return FT_OK;
}

int FT_SetTimeouts(uint32_t handle, uint32_t read_timeout, uint32_t write_timeout)
{
    CHECK_HANDLE(handle);
    return FT_OK;
}

int FT_SetRts(uint32_t handle)
{
    CHECK_HANDLE(handle);
    rts = 1;
    return FT_OK;
}

int FT_ClrRts(uint32_t handle)
{
    CHECK_HANDLE(handle);
    rts = 0;
    return FT_OK;
}

/* CTS (bit 4) follows RTS. */
int FT_GetModemStatus(uint32_t handle, uint32_t *status)
{
    CHECK_HANDLE(handle);
    *status = rts ? 0x10 : 0;
    return FT_OK;
}

int FT_Write(uint32_t handle, const uint8_t *buffer, uint32_t count, uint32_t *written)
{
    CHECK_HANDLE(handle);
    for (uint32_t i = 0; i < count; i++)
        unit_receive(buffer[i]);
    *written = count;
    return FT_OK;
}

/* Takes up to count bytes from the reply queue at once: where the unit said less, fewer. */
int FT_Read(uint32_t handle, uint8_t *buffer, uint32_t count, uint32_t *returned)
{
    CHECK_HANDLE(handle);
    if (count > queued)
        count = queued;
    memcpy(buffer, queue, count);
    memmove(queue, queue + count, queued - count);
    queued -= count;
    *returned = count;
    return FT_OK;
}

int FT_GetStatus(uint32_t handle, uint32_t *rx_queue, uint32_t *tx_queue, uint32_t *event_status)
{
    CHECK_HANDLE(handle);
    *rx_queue = queued;
    *tx_queue = 0;
    *event_status = 0;
    return FT_OK;
}

int FT_Purge(uint32_t handle, uint32_t mask)
{
    CHECK_HANDLE(handle);
    queued = 0;
    return FT_OK;
}
