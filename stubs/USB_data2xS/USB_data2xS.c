/*
 * Stand-in for USB_data2xS.DLL, the driver of the USB-to-I2C adapter the program talks to
 * through DllImport (src/DLL.vb). It is not the driver and reaches no hardware: each adapter it
 * serves holds a BD99954 at 7-bit I2C address 09h with 256 16-bit registers in memory, all 0 at
 * start, kept while the process runs. It has only the functions the program calls.
 *
 * The adapters served are named by USB_DATA2XS_DEVICES, comma separated; unset, it serves one
 * adapter, EVB0. The variable is read at every call, so changing it plugs adapters in or out. USB_Send decodes the header that src/USBModule.vb builds:
 *   F0h write:       [4] address << 1, [5] register, payload from [6], low byte first
 *   FEh read:        [2] byte count, [4] address, [5] register
 *   FCh batch write: [4] address << 1, [5] count, registers from the list, two bytes each from [6]
 *   FDh batch read:  [2] bytes per register, [4] address, [5] count, registers from the list
 * A read buffers its reply, low byte first per register, for USB_Read and ReadData. A transfer
 * to another address, or through an adapter that is not served, is not acknowledged: USB_Send
 * returns 0 and nothing is buffered.
 */
#include <stdlib.h>
#include <string.h>

#define MAX_ADAPTERS 16
#define NAME_LEN 64
#define SLAVE_ADDR 0x09

static int adapterCount;
static char names[MAX_ADAPTERS][NAME_LEN];
static unsigned short registers[MAX_ADAPTERS][256];
static unsigned char reply[512];
static int replyLen;

static void loadAdapters(void)
{
    const char *list = getenv("USB_DATA2XS_DEVICES");
    adapterCount = 0;
    if (list == NULL)
        list = "EVB0";
    while (*list != '\0' && adapterCount < MAX_ADAPTERS) {
        size_t len = strcspn(list, ",");
        if (len > 0) {
            size_t kept = len < NAME_LEN - 1 ? len : NAME_LEN - 1;
            memcpy(names[adapterCount], list, kept);
            names[adapterCount][kept] = '\0';
            adapterCount++;
        }
        list += len;
        if (*list == ',')
            list++;
    }
}

static int findAdapter(const char *desc)
{
    int i;
    loadAdapters();
    for (i = 0; desc != NULL && i < adapterCount; i++)
        if (strcmp(names[i], desc) == 0)
            return i;
    return -1;
}

int USB_GetDeviceDesc(void)
{
    loadAdapters();
    return adapterCount;
}

const char *USB_GetDeviceList(unsigned char index)
{
    loadAdapters();
    return index < adapterCount ? names[index] : NULL;
}

int USB_Check(const char *desc)
{
    return findAdapter(desc) >= 0 ? 0 : 1;
}

int USB_Send(int handle, unsigned char *data, int writeLen, const char *desc, const unsigned char *regList)
{
    int adapter = findAdapter(desc);
    unsigned short *regs;
    int i, count;
    (void)handle;

    replyLen = 0;
    if (adapter < 0 || data == NULL)
        return 0;
    regs = registers[adapter];
    switch (data[0]) {
    case 0xF0:
        if (data[4] >> 1 != SLAVE_ADDR)
            return 0;
        for (i = 0; 6 + i < writeLen; i++) {
            unsigned short *reg = &regs[(data[5] + i / 2) & 0xFF];
            *reg = i % 2 == 0 ? (*reg & 0xFF00) | data[6 + i] : (*reg & 0x00FF) | data[6 + i] << 8;
        }
        return writeLen;
    case 0xFE:
        if (data[4] != SLAVE_ADDR)
            return 0;
        for (i = 0; i < data[2]; i++) {
            unsigned short value = regs[(data[5] + i / 2) & 0xFF];
            reply[replyLen++] = i % 2 == 0 ? value & 0xFF : value >> 8;
        }
        return 6;
    case 0xFC:
        if (data[4] >> 1 != SLAVE_ADDR || regList == NULL)
            return 0;
        count = data[5];
        for (i = 0; i < count; i++)
            regs[regList[i]] = data[6 + 2 * i] | data[7 + 2 * i] << 8;
        return 6 + 2 * count;
    case 0xFD:
        if (data[4] != SLAVE_ADDR || regList == NULL || data[5] * data[2] > (int)sizeof reply)
            return 0;
        count = data[5];
        for (i = 0; i < count * data[2]; i++) {
            unsigned short value = regs[regList[i / data[2]]];
            reply[replyLen++] = i % data[2] == 0 ? value & 0xFF : i % data[2] == 1 ? value >> 8 : 0;
        }
        return 6;
    }
    return 0;
}

unsigned short USB_Read(int handle)
{
    (void)handle;
    return (unsigned short)replyLen;
}

unsigned char ReadData(unsigned char index)
{
    return index < replyLen ? reply[index] : 0;
}
