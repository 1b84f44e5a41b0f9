/*
 * Stand-in for BCDLL32.DLL, the Windows driver of the PCI data-acquisition cards, and for the
 * cards themselves, which cannot be had here. Built as a native shared library under the exact
 * name BCDLL32.DLL beside each program, where Mono finds it for the programs' Declare statements.
 * It holds only the functions the programs call, with the structures of Header.VB field for field
 * and its status codes.
 *
 * Cards: one of each type (17 PCI-PIO, 18 PCI-DIO, 19 PCI-ADC, 20 PCI-WDT, 21 PCI-RLY), or the
 * list in BCDLL32_BOARDS, "type:serial-in-hex" separated by commas (e.g. 21:1A2B,18:0C01).
 * With BCDLL32_TRACE set, every call writes one line to stderr.
 * The loop-back plugs wired on the cards:
 *   PCI-RLY  opto inputs (port 2) read the relay outputs (port 0)
 *   PCI-DIO  isolated inputs read the isolated outputs; counters count external pulses, one a ms
 *   PCI-ADC  8255 port A -> port B, port C upper nibble -> lower nibble,
 *            analogue output 0 -> analogue input 0 (12-bit codes, 0x800 is 0 V)
 *   PCI-PIO  device 0 port A -> device 0 port B, device 1 port A -> device 0 port C
 *   PCI-WDT  nominal supplies and room temperature; a watchdog that runs out is told on stderr
 */
#include <pthread.h>
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>
#include <unistd.h>

typedef struct { int32_t Internal, InternalHigh, Offset, OffsetHigh, hEvent; } OVERLAPPED;
typedef struct {
    int32_t Handle;
    OVERLAPPED Overlap;
    int32_t DeviceType, BoardType;
    int16_t nPort;
    int32_t LastError, NextTime;
} BCT_HANDLE;
typedef struct {
    int32_t Handle, SerialNo;
    char DevName[30], Clock0Name[30], Clock1Name[30], Clock2Name[30];
    BCT_HANDLE hClock0, hClock1, hClock2;
    int32_t Index, DeviceType;
} BCT_BOARD_ID;
typedef struct { int32_t Length, Sema; uint8_t Buffer[16384]; } BCT_BUFFER;
typedef struct {
    uint8_t IN0_High_3_3V, IN0_Low_3_3V, IN1_High_5V, IN1_Low_5V, IN2_High_12V, IN2_Low_12V,
        IN3_High, IN3_Low, IN4_High, IN4_Low, IN5_High_Minus12V, IN5_Low_Minus12V, IN6_High, IN6_Low,
        OverTempHigh, TempHysteresisLow, Fan1Count, Fan2count, Fan3count, FanRpm;
} BCT_WDT_SETDATA;
typedef struct {
    uint8_t IN0_3_3V, IN1_5V, IN2_12V, IN3, IN4, IN5_Minus12V, IN6, Temperature,
        Fan1Count, Fan2count, Fan3count, ExternalInput, InterruptStatus1, InterruptStatus2;
} BCT_WDT_READDATA;
_Static_assert(sizeof(BCT_HANDLE) == 44, "BCT_HANDLE as in Header.VB");
_Static_assert(sizeof(BCT_BOARD_ID) == 268, "BCT_BOARD_ID as in Header.VB");

enum { PCI_PIO = 17, PCI_DIO, PCI_ADC, PCI_WDT, PCI_RLY };
enum { BCT_8255, BCT_8254, BCT_ISODIG, BCT_AIN, BCT_AOUT, BCT_WDT, BCT_RLY };
enum {
    BCT_OK = 0, BCTERR_BOARD_NOT_REQUESTED = 2, BCTERR_TOO_MANY_BOARDS = 5,
    BCTERR_INVALID_GAIN_VALUE = 7, BCTERR_NO_ANALOG_INPUTS = 11,
    BCTERR_CHANNEL_NOT_ANALOG_INPUT = 12, BCTERR_VALUE_OUT_OF_RANGE = 16,
    BCTERR_ILLEGAL_NUM_SCANS = 20, BCTERR_ILLEGAL_FREQ = 22, BCTERR_PORT_NOT_OUTPUT = 33,
    BCTERR_NO_COUNTERS = 34, BCTERR_NOT_WATCHDOG = 38, BCTERR_BUFFER_TOO_SMALL = 47,
    BCTERR_FAILED_RELEASEBOARDID = 52, BCTERR_INVALID_SERIALNO = 53,
    BCTERR_UNRECOGNISED_DEVICECODE = 54, BCTERR_UNRECOGNISED_PORTCODE = 55,
    BCTERR_UNRECOGNISED_DEVICE = 56, BCTERR_DEVICEOPEN = 63, BCTERR_NOPACERCLOCK = 70,
    BCTERR_PACERCLOCKINUSE = 71, BCTERR_UNSUPPORTED_BOARD = 77, BCTERR_PACER_NOT_INITIALISED = 80,
    BCTERR_INVALID_BYTECOUNT = 87, BCTERR_ALLOCATE_FAILED = 96, BCT_NOTIMPLEMENTED = 100,
    BCTERR_INVALID_DEVICE_NUMBER = 101, BCTERR_UNSUPPORTED_8255_MODE = 104,
    BCTERR_UNSUPPORTED_A_DIRECTION = 105, BCTERR_UNSUPPORTED_B_DIRECTION = 106,
    BCTERR_UNSUPPORTED_C_DIRECTION = 107, BCTERR_INITAOUTMODES_FAILED = 112,
    BCTERR_INVALID_CHANNEL_NUMBER = 113, BCTERR_INVALID_WDT_OPERATION = 129,
    BCTERR_PCI_BOARD_NOT_FOUND = 402
};

/* The texts of Header.VB's comments, or the constant's name where it has none. */
static const struct { int code; const char *text; } texts[] = {
    {0, "Normal state"},
    {1, "Board already acquiring"},
    {2, "Board not requested"},
    {3, "Board already requested"},
    {4, "No global memory available"},
    {5, "No more boards can be requested"},
    {6, "This board does not have a selectable gain"},
    {7, "Invalid gain value requested (range)"},
    {8, "No analog channels on the board"},
    {9, "The requested channel is not an analog channel"},
    {10, "Invalid channel range requested"},
    {11, "No analog inputs available"},
    {12, "Invalid analog input requested"},
    {13, "Invalid null pointer passed"},
    {14, "No analog ouptuts available"},
    {15, "Invalid analog output channel"},
    {16, "The value passed is out of range"},
    {17, "Number of channels can't be 0 or > 25"},
    {18, "No free IRQ was found in the system"},
    {19, "Invalid channels in array"},
    {20, "Invalid number of scans requested"},
    {21, "Internal Error: lost some data"},
    {22, "The desired frequency cannot be generated"},
    {23, "Cannot program a digital I/O bit on that board"},
    {24, "Invalid characters found after decimal point"},
    {25, "More than 8 bits after decimal point"},
    {26, "Cannot read/write on a non-bidirectional port"},
    {27, "Attempting to read a byte/bit of an output port"},
    {28, "Invalid port requested"},
    {29, "Port is not setup as an input"},
    {30, "Invalid bit requested for read/write"},
    {31, "Attempting to write a byte/bit of an input port"},
    {32, "Invalid byte value given for digital I/O write"},
    {33, "Port is not setup as an output"},
    {34, "No 8254 or simila chip found on board"},
    {35, "Invalid counter selected for this function"},
    {36, "Invalid reference frequency selected"},
    {37, "Frequency cannot be gnerated"},
    {38, "The board selected is not a watchdog timer"},
    {39, "The supplied baseaddress is not recognised"},
    {40, "Invalid co-ordinates used"},
    {41, "Invalid IRQ used"},
    {42, "Invalid DMA CHannel selected"},
    {43, "No data found in routine"},
    {44, "Trying to acquire while still busy acquiring"},
    {45, "No DMA is available"},
    {46, "Selected DMA channel is already in use"},
    {47, "Buffer too small in BCGetErrMsg()/BCTGetErrMsg()"},
    {48, "Invalid 8255/8254 mode chosen"},
    {49, "Selected hardware missing"},
    {50, "This routine does not work under this OS"},
    {51, "Failure getting serial number"},
    {52, "Release failed from BCTReleaseBoardId()...()"},
    {53, "Serial number does not represent a board in the system"},
    {54, "Device code is invalid or not recognised"},
    {55, "Port code is invalid or not recognised"},
    {56, "Fail from DeviceIoControl in Windows"},
    {57, "Failure to close a device driver"},
    {58, "Failure to read the port in Win32"},
    {59, "Failure to write to the port in Win32"},
    {60, "Failure to initialise 8255 from Win32 driver"},
    {61, "Devices not listed in right sequence"},
    {62, "Device code given not recognised by Win32 driver"},
    {63, "Failure to open the device/driver"},
    {64, "Mode not 0..2"},
    {65, "Mode 0 needs a valid I/O configuration"},
    {66, "Bit not in 0..23 range"},
    {67, "Setting bit is not either TRUE or FALSE"},
    {68, "Write bit failed in Windows code"},
    {69, "Pacer clock selected is not valid"},
    {70, "No pacer clock input attached or available"},
    {71, "Another pacer clock is already in use"},
    {72, "Failure to initialise pacer clock"},
    {73, "Failure to stop pacer clock"},
    {74, "Failure to enable interrupt on pacer clock"},
    {75, "Failure to initialise pacer clock"},
    {76, "Unexpected clock number found in BCTWinUtils routine"},
    {77, "This routine only works with specific boards"},
    {78, "AddPacer failed"},
    {79, "One or more handles are in use"},
    {80, "Pacer not initialised"},
    {81, "Invalid interrupt index"},
    {82, "Failure to enable interrupt"},
    {83, "Failure to add data handler action"},
    {84, "Failure to disable interrupt"},
    {85, "User cancelled"},
    {86, "Failure to program control control"},
    {87, "Invalid byte count"},
    {88, "Failure to map a buffer to the Windows process"},
    {89, "Lock of buffer failed"},
    {90, "Failure to map the buffer into the system"},
    {91, "Internal driver error"},
    {92, "Failure to create a event handle"},
    {93, "Failure to reset an event handle"},
    {94, "Successful completion of asynchronous I/O"},
    {95, "Failure to wait"},
    {96, "Failure to allocate memory"},
    {97, "Failure  to release memory"},
    {98, "Invalid I/O direction"},
    {99, "BCTERR_INIT_ISODIG_MODES_FAILED"},
    {100, "Functionality is 'To be implemented'"},
    {101, "Invalid device number"},
    {102, "Data handler aborted by user"},
    {103, "Failed to clear handler"},
    {104, "Unsupported 8255 I/O mode board"},
    {105, "Unsupported port A direction"},
    {106, "Unsupported port B direction"},
    {107, "Unsupported port C direction"},
    {108, "Unsupported I/O digital mode for Iso dig board"},
    {109, "BCTERR_BLOCKIO_NOT_SUPPORTED"},
    {110, "Illegal combination of modes"},
    {111, "Missing option when loading pacer"},
    {112, "Initialise of the analogue output modes failed"},
    {113, "Invalid channel view the channel handle"},
    {114, "Timeout while reading or writing AIN/AOUT"},
    {115, "FIFO overflow in AIN pacer routine"},
    {116, "Autoselect no supported on this board"},
    {117, "Invalid sample frequency for ADC"},
    {118, "Failure reading a block of analogue input data"},
    {119, "Pacer clock handle in use"},
    {120, "Failure FIFO overflow"},
    {121, "Autocal not supported"},
    {122, "Failure in autocal process"},
    {123, "Invalid count value"},
    {124, "Invalid counter input"},
    {125, "Failure to set watchdog timer"},
    {126, "Failure ot read the watchdog timer"},
    {127, "Access the watchdog timer too soon"},
    {128, "Failure to access the watchdog board"},
    {129, "Invalid watchdog timer operation specifed"},
    {200, "Must ensure I/O <=127"},
    {300, "Data handler is running"},
    {301, "Data handler finished"},
    {302, "Data handler is idle"},
    {303, "Data handler has overrun"},
    {401, "PCI BIOS not present"},
    {402, "BCTERR_PCI_BOARD_NOT_FOUND"},
    {403, "ISR not available"},
    {404, "BCTERR_PCI_ISR_FUNCTION_ACTIVE"},
    {405, "Unexpected clock source"},
    {406, "Unexpected type of clock"},
};

/* Devices of each device type on each card: count and ports. */
static const struct { int devices, ports; } layout[5][7] = {
    [PCI_PIO - PCI_PIO] = { [BCT_8255] = {2, 3}, [BCT_8254] = {1, 3} },
    [PCI_DIO - PCI_PIO] = { [BCT_8254] = {1, 3}, [BCT_ISODIG] = {1, 3} },
    [PCI_ADC - PCI_PIO] = { [BCT_8255] = {1, 3}, [BCT_8254] = {1, 3}, [BCT_AIN] = {1, 16}, [BCT_AOUT] = {1, 4} },
    [PCI_WDT - PCI_PIO] = { [BCT_WDT] = {1, 1} },
    [PCI_RLY - PCI_PIO] = { [BCT_RLY] = {1, 3} },
};
static const char *names[] = { "PCI-PIO", "PCI-DIO", "PCI-ADC", "PCI-WDT", "PCI-RLY" };

typedef struct {
    int type, serial;
    uint8_t dir[2][3], latch[2][3];     /* 8255 port directions and output latches */
    uint16_t out16;                     /* relays (PCI-RLY) or isolated outputs (PCI-DIO) */
    double counted_from[3];             /* ms at which each 8254 counter was programmed, 0: never */
    uint16_t aout[4];
    int pacer_init, pacer_acquired, pacer_port, block_len, interval;
    volatile int pacer_running;
    uint8_t block[16384];
    pthread_t pacer;
    BCT_WDT_SETDATA limits;
    int wd_timeout;
    double wd_deadline;                 /* ms at which the watchdog runs out, 0: not armed */
} Board;
typedef struct { Board *board; int type, dev, port, open; } Port;

static Board boards[32];
static int nboards;
static Port ports[256];
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;

static int done(const char *name, int status, const char *fmt, ...)
{
    if (getenv("BCDLL32_TRACE")) {
        va_list ap;
        va_start(ap, fmt);
        fprintf(stderr, "%s(", name);
        vfprintf(stderr, fmt, ap);
        fprintf(stderr, ") = %d\n", status);
        va_end(ap);
    }
    return status;
}
#define DONE(status, ...) return done(__func__, status, __VA_ARGS__)

static double now_ms(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec * 1000.0 + t.tv_nsec / 1e6;
}

/* The cards in the machine, read at each look-up. */
static int board_list(int types[], int serials[], int max)
{
    const char *s = getenv("BCDLL32_BOARDS");
    char *end;
    int n = 0;
    if (!s)
        s = "17:1701,18:1801,19:1901,20:2001,21:2101";
    while (n < max && *s) {
        int type = (int)strtol(s, &end, 10);
        if (*end != ':')
            break;
        int serial = (int)strtol(end + 1, &end, 16);
        if (type >= PCI_PIO && type <= PCI_RLY) {     /* the PCI cards are all the driver finds */
            types[n] = type;
            serials[n++] = serial;
        }
        if (*end != ',')
            break;
        s = end + 1;
    }
    return n;
}

/* A board's index counts the boards of its type before it in the list, from 0. */
static short index_in_type(const int types[], int n)
{
    short index = 0;
    for (int i = 0; i < n; i++)
        index += types[i] == types[n];
    return index;
}

/* The state of a card, kept for as long as the library is loaded. */
static Board *board_state(int type, int serial)
{
    for (int i = 0; i < nboards; i++)
        if (boards[i].type == type && boards[i].serial == serial)
            return &boards[i];
    if (nboards == 32)
        return NULL;
    Board *b = &boards[nboards++];
    b->type = type;
    b->serial = serial;
    for (int i = 0; i < 4; i++)
        b->aout[i] = 0x800;
    return b;
}

static Board *board_of(const BCT_BOARD_ID *id)
{
    return id->Handle >= 1 && id->Handle <= nboards ? &boards[id->Handle - 1] : NULL;
}

static Port *port_of(const BCT_HANDLE *h)
{
    return h->Handle >= 1 && h->Handle <= 256 && ports[h->Handle - 1].open ? &ports[h->Handle - 1] : NULL;
}

/* 0 when the card has the device, else the status that says why not. */
static int has_device(const Board *b, int type, int dev)
{
    if (type < 0 || type > BCT_RLY || !layout[b->type - PCI_PIO][type].devices)
        return BCTERR_UNRECOGNISED_DEVICECODE;
    return dev < 0 || dev >= layout[b->type - PCI_PIO][type].devices ? BCTERR_INVALID_DEVICE_NUMBER : BCT_OK;
}

/* Bits of an 8255 port that its direction makes outputs. */
static unsigned out_mask(const Board *b, int dev, int port)
{
    switch (b->dir[dev][port]) {
    case 1: case 2: case 5: return 0xFF;    /* OUTPUT8, BIDI, OUTOUT */
    case 6: return 0x0F;                    /* INOUT: upper nibble in, lower out */
    case 7: return 0xF0;                    /* OUTIN: upper nibble out, lower in */
    default: return 0;
    }
}

/* What the loop-back plugs put on an 8255 port's inputs. */
static unsigned wired_8255(const Board *b, int dev, int port)
{
    if (dev == 0 && port == 1)
        return b->latch[0][0];
    if (dev == 0 && port == 2)
        return b->type == PCI_PIO ? b->latch[1][0] : b->latch[0][2] >> 4;
    return 0;
}

/* One 12-bit conversion: mode 2 reads the zero reference, 3 the full-scale reference. */
static unsigned ain_sample(const Board *b, int chan, int gain, int mode)
{
    static const int gains[] = { 1, 10, 100, 1000 };
    int code = mode == 2 ? 0x800 : mode == 3 ? 0xFFF : 0x800 + ((chan == 0 ? b->aout[0] : 0x800) - 0x800) * gains[gain];
    code += rand() % 3 - 1;     /* a count of noise either way */
    return code < 0 ? 0 : code > 0xFFF ? 0xFFF : code;
}

/* ISO/relay ports: 0 low byte, 1 high byte, 2 all 16 bits (relays: 0 outputs, 2 inputs). */
static int iso_shift(const Port *p) { return p->type == BCT_ISODIG && p->port == 1 ? 8 : 0; }
static unsigned iso_width(const Port *p) { return p->type == BCT_ISODIG && p->port < 2 ? 0xFF : 0xFFFF; }

static int port_read(Port *p, unsigned *v)
{
    Board *b = p->board;
    switch (p->type) {
    case BCT_8255: {
        unsigned m = out_mask(b, p->dev, p->port);
        *v = (b->latch[p->dev][p->port] & m) | (wired_8255(b, p->dev, p->port) & ~m & 0xFF);
        return BCT_OK;
    }
    case BCT_8254:
        *v = b->counted_from[p->port] ? 0xFFFF - ((unsigned)(now_ms() - b->counted_from[p->port]) & 0xFFFF) : 0;
        return BCT_OK;
    case BCT_ISODIG:
    case BCT_RLY:
        *v = (b->out16 >> iso_shift(p)) & iso_width(p);
        return BCT_OK;
    case BCT_AIN:
        *v = ain_sample(b, p->port, 0, 0);
        return BCT_OK;
    case BCT_AOUT:
        *v = b->aout[p->port];
        return BCT_OK;
    default:
        return BCTERR_INVALID_WDT_OPERATION;
    }
}

/* Writes the bits of mask (0xFF from BCTWritePort, 0xFFFF from BCTWritePort16). */
static int port_write(Port *p, unsigned v, unsigned mask)
{
    Board *b = p->board;
    switch (p->type) {
    case BCT_8255:
        if (!out_mask(b, p->dev, p->port))
            return BCTERR_PORT_NOT_OUTPUT;
        b->latch[p->dev][p->port] = v & 0xFF;
        return BCT_OK;
    case BCT_ISODIG:
    case BCT_RLY:
        if (p->type == BCT_RLY && p->port == 2)
            return BCTERR_PORT_NOT_OUTPUT;
        mask &= iso_width(p);
        b->out16 = (b->out16 & ~(mask << iso_shift(p))) | ((v & mask) << iso_shift(p));
        return BCT_OK;
    case BCT_AOUT:
        if (v > 0xFFF)
            return BCTERR_VALUE_OUT_OF_RANGE;
        b->aout[p->port] = v;
        return BCT_OK;
    case BCT_AIN:
        return BCTERR_PORT_NOT_OUTPUT;
    case BCT_8254:
        return BCT_NOTIMPLEMENTED;
    default:
        return BCTERR_INVALID_WDT_OPERATION;
    }
}

static int read_port(BCT_HANDLE *h, unsigned *v)
{
    Port *p = port_of(h);
    if (!p)
        return BCTERR_UNRECOGNISED_DEVICE;
    pthread_mutex_lock(&lock);
    int status = port_read(p, v);
    pthread_mutex_unlock(&lock);
    return status;
}

static int write_port(BCT_HANDLE *h, unsigned v, unsigned mask)
{
    Port *p = port_of(h);
    if (!p)
        return BCTERR_UNRECOGNISED_DEVICE;
    pthread_mutex_lock(&lock);
    int status = port_write(p, v, mask);
    pthread_mutex_unlock(&lock);
    return status;
}

/* ---- Boards and handles ---- */

int BCTGetBoardId(BCT_BOARD_ID *id, short type, short index)
{
    int types[32], serials[32], n = board_list(types, serials, 32);
    for (int i = 0, found = 0; i < n; i++)
        if (types[i] == type && found++ == index) {
            Board *b = board_state(type, serials[i]);
            if (!b)
                DONE(BCTERR_TOO_MANY_BOARDS, "type=%d, index=%d", type, index);
            memset(id, 0, sizeof *id);
            id->Handle = (int)(b - boards) + 1;
            id->SerialNo = serials[i];
            strcpy(id->DevName, names[type - PCI_PIO]);
            id->DeviceType = 41 + type - PCI_PIO;
            id->Index = index;
            DONE(BCT_OK, "type=%d, index=%d", type, index);
        }
    DONE(BCTERR_PCI_BOARD_NOT_FOUND, "type=%d, index=%d", type, index);
}

int BCTReleaseBoardId(BCT_BOARD_ID *id)
{
    if (!board_of(id))
        DONE(BCTERR_FAILED_RELEASEBOARDID, "board=%d", id->Handle);
    int handle = id->Handle;
    memset(id, 0, sizeof *id);
    DONE(BCT_OK, "board=%d", handle);
}

int BCTFindBoardNo(int serial, short *type, short *index)
{
    int types[32], serials[32], n = board_list(types, serials, 32);
    for (int i = 0; i < n; i++)
        if (serials[i] == serial) {
            *type = (short)types[i];
            *index = index_in_type(types, i);
            DONE(BCT_OK, "serial=%X -> type=%d, index=%d", serial, *type, *index);
        }
    DONE(BCTERR_INVALID_SERIALNO, "serial=%X", serial);
}

int BCTEnumerateBoards(short n, short *type, short *index, int *serial)
{
    int types[32], serials[32], count = board_list(types, serials, 32);
    if (n < 0 || n >= count)
        DONE(BCTERR_PCI_BOARD_NOT_FOUND, "n=%d", n);
    *type = (short)types[n];
    *serial = serials[n];
    *index = index_in_type(types, n);
    DONE(BCT_OK, "n=%d -> type=%d, index=%d, serial=%X", n, *type, *index, *serial);
}

int BCTInitHandle(BCT_HANDLE *h)
{
    memset(h, 0, sizeof *h);
    DONE(BCT_OK, "");
}

int BCTOpen(BCT_HANDLE *h, BCT_BOARD_ID *id, short type, short dev, short port)
{
    Board *b = board_of(id);
    if (!b)
        DONE(BCTERR_BOARD_NOT_REQUESTED, "board=%d, type=%d, dev=%d, port=%d", id->Handle, type, dev, port);
    int status = has_device(b, type, dev);
    if (status)
        DONE(status, "board=%d, type=%d, dev=%d, port=%d", id->Handle, type, dev, port);
    if (port < 0 || port >= layout[b->type - PCI_PIO][type].ports || (type == BCT_RLY && port == 1))
        DONE(BCTERR_UNRECOGNISED_PORTCODE, "board=%d, type=%d, dev=%d, port=%d", id->Handle, type, dev, port);
    pthread_mutex_lock(&lock);
    int slot = 0;
    while (slot < 256 && ports[slot].open)
        slot++;
    if (slot < 256)
        ports[slot] = (Port){ b, type, dev, port, 1 };
    pthread_mutex_unlock(&lock);
    if (slot == 256)
        DONE(BCTERR_DEVICEOPEN, "board=%d, type=%d, dev=%d, port=%d", id->Handle, type, dev, port);
    memset(h, 0, sizeof *h);
    h->Handle = slot + 1;
    h->DeviceType = type == BCT_8254 ? 51 : type == BCT_8255 ? 52 : 50 + type;
    h->BoardType = b->type;
    h->nPort = port;
    DONE(BCT_OK, "board=%d, type=%d, dev=%d, port=%d -> handle=%d", id->Handle, type, dev, port, h->Handle);
}

int BCTClose(BCT_HANDLE *h)
{
    Port *p = port_of(h);
    int handle = h->Handle;
    if (!p)
        DONE(BCTERR_UNRECOGNISED_DEVICE, "handle=%d", handle);
    pthread_mutex_lock(&lock);
    p->open = 0;
    pthread_mutex_unlock(&lock);
    h->Handle = 0;
    DONE(BCT_OK, "handle=%d", handle);
}

/* Every call completes before it returns, so there is never anything to wait for. */
int BCTWait(BCT_HANDLE *h, int delay)
{
    DONE(port_of(h) ? BCT_OK : BCTERR_UNRECOGNISED_DEVICE, "handle=%d, delay=%d", h->Handle, delay);
}

int BCTReadPort(BCT_HANDLE *h, uint8_t *value)
{
    unsigned v = 0;
    int status = read_port(h, &v);
    if (!status)
        *value = (uint8_t)v;
    DONE(status, "handle=%d -> %X", h->Handle, v & 0xFF);
}

int BCTReadPort16(BCT_HANDLE *h, int16_t *value)
{
    unsigned v = 0;
    int status = read_port(h, &v);
    if (!status)
        *value = (int16_t)v;
    DONE(status, "handle=%d -> %X", h->Handle, v & 0xFFFF);
}

int BCTWritePort(BCT_HANDLE *h, uint8_t value)
{
    DONE(write_port(h, value, 0xFF), "handle=%d, value=%X", h->Handle, value);
}

int BCTWritePort16(BCT_HANDLE *h, uint16_t value)
{
    DONE(write_port(h, value, 0xFFFF), "handle=%d, value=%X", h->Handle, value);
}

void BCTErr2Txt(int code, char *text)
{
    const char *t = NULL;
    for (size_t i = 0; i < sizeof texts / sizeof texts[0]; i++)
        if (texts[i].code == code)
            t = texts[i].text;
    if (t)
        strcpy(text, t);
    else
        sprintf(text, "Unknown error code %d", code);
    done(__func__, BCT_OK, "code=%d -> %s", code, text);
}

/* ---- Card set-up ---- */

static int init_card(BCT_BOARD_ID *id, int type, int dev)
{
    Board *b = board_of(id);
    if (!b)
        return BCTERR_BOARD_NOT_REQUESTED;
    return b->type != type ? BCTERR_UNSUPPORTED_BOARD : dev != 0 ? BCTERR_INVALID_DEVICE_NUMBER : BCT_OK;
}

int BCTInitPCIRelay(BCT_BOARD_ID *id, int dev)
{
    DONE(init_card(id, PCI_RLY, dev), "board=%d, dev=%d", id->Handle, dev);
}

int BCTInitPCIDio(BCT_BOARD_ID *id, short dev)
{
    DONE(init_card(id, PCI_DIO, dev), "board=%d, dev=%d", id->Handle, dev);
}

/* Port directions: A and B INPUT8, OUTPUT8, BIDI or NOCARE; C also ININ, OUTOUT, INOUT, OUTIN.
   Only mode 0, plain I/O, is wired. Like a real 8255, a new mode clears the output latches. */
int BCTInit8255Modes(BCT_BOARD_ID *id, short dev, short mode, short a, short b, short c)
{
    Board *board = board_of(id);
    int status = !board ? BCTERR_BOARD_NOT_REQUESTED : has_device(board, BCT_8255, dev);
    if (!status)
        status = mode != 0 ? BCTERR_UNSUPPORTED_8255_MODE
            : a < 0 || a > 3 ? BCTERR_UNSUPPORTED_A_DIRECTION
            : b < 0 || b > 3 ? BCTERR_UNSUPPORTED_B_DIRECTION
            : c < 0 || c > 7 || c == 2 ? BCTERR_UNSUPPORTED_C_DIRECTION : BCT_OK;
    if (!status) {
        pthread_mutex_lock(&lock);
        board->dir[dev][0] = a;
        board->dir[dev][1] = b;
        board->dir[dev][2] = c;
        memset(board->latch[dev], 0, 3);
        pthread_mutex_unlock(&lock);
    }
    DONE(status, "board=%d, dev=%d, mode=%d, a=%d, b=%d, c=%d", id->Handle, dev, mode, a, b, c);
}

/* ---- Counters and the pacer ---- */

/* Starts an 8254 counter counting down from FFFF, one count for each pulse on its external
   input (BCT_EXTERN_COUNTER_INPUT1 or 2), where the plug gives a pulse every millisecond. */
int BCTProgramCounter(BCT_HANDLE *h, uint8_t source)
{
    Port *p = port_of(h);
    int clock = source & 6;
    if (!p)
        DONE(BCTERR_UNRECOGNISED_DEVICE, "handle=%d, source=%d", h->Handle, source);
    if (p->type != BCT_8254)
        DONE(BCTERR_NO_COUNTERS, "handle=%d, source=%d", h->Handle, source);
    if (clock != 2 && clock != 6)
        DONE(BCT_NOTIMPLEMENTED, "handle=%d, source=%d", h->Handle, source);
    p->board->counted_from[p->port] = now_ms();
    DONE(BCT_OK, "handle=%d, source=%d", h->Handle, source);
}

static void stop_pacer(Board *b)
{
    if (b->pacer_running) {
        b->pacer_running = 0;
        pthread_join(b->pacer, NULL);
    }
}

/* Writes the block to its port one byte every interval ms, over and over, until stopped. */
static void *pace(void *arg)
{
    Board *b = arg;
    struct timespec interval = { b->interval / 1000, b->interval % 1000 * 1000000L };
    for (int i = 0; b->pacer_running; i = (i + 1) % b->block_len) {
        pthread_mutex_lock(&lock);
        if (ports[b->pacer_port].open)
            port_write(&ports[b->pacer_port], b->block[i], 0xFF);
        pthread_mutex_unlock(&lock);
        nanosleep(&interval, NULL);
    }
    return NULL;
}

int BCTInitPacer(BCT_BOARD_ID *id)
{
    Board *b = board_of(id);
    if (!b)
        DONE(BCTERR_BOARD_NOT_REQUESTED, "board=%d", id->Handle);
    if (!layout[b->type - PCI_PIO][BCT_8254].devices)
        DONE(BCTERR_NOPACERCLOCK, "board=%d", id->Handle);
    stop_pacer(b);
    b->pacer_init = 1;
    b->block_len = 0;
    DONE(BCT_OK, "board=%d", id->Handle);
}

/* Only BLOCK_REPEATED_WRITE (6) is wired. The block is copied: the caller's buffer is only
   marshalled for this call. */
int BCTAddPacerBlockIo(BCT_HANDLE *h, BCT_BOARD_ID *id, short operation, BCT_BUFFER *buffer1,
                       BCT_BUFFER *buffer2, int bytes, int count)
{
    Board *b = board_of(id);
    Port *p = port_of(h);
    int status = !b ? BCTERR_BOARD_NOT_REQUESTED
        : !b->pacer_init ? BCTERR_PACER_NOT_INITIALISED
        : !p || p->board != b ? BCTERR_UNRECOGNISED_DEVICE
        : operation != 6 ? BCT_NOTIMPLEMENTED
        : bytes < 1 || bytes > buffer1->Length || bytes > 16384 ? BCTERR_INVALID_BYTECOUNT : BCT_OK;
    if (!status) {
        memcpy(b->block, buffer1->Buffer, bytes);
        b->block_len = bytes;
        b->pacer_port = (int)(p - ports);
    }
    DONE(status, "handle=%d, board=%d, operation=%d, bytes=%d, count=%d", h->Handle, id->Handle, operation, bytes, count);
}

int BCTStartPacer(BCT_BOARD_ID *id, int interval)
{
    Board *b = board_of(id);
    int status = !b ? BCTERR_BOARD_NOT_REQUESTED
        : !b->pacer_init || !b->block_len ? BCTERR_PACER_NOT_INITIALISED
        : b->pacer_running ? BCTERR_PACERCLOCKINUSE
        : interval < 1 ? BCTERR_ILLEGAL_FREQ : BCT_OK;
    if (!status) {
        b->interval = interval;
        b->pacer_running = 1;
        pthread_create(&b->pacer, NULL, pace, b);
    }
    DONE(status, "board=%d, interval=%d", id->Handle, interval);
}

int BCTStopPacer(BCT_BOARD_ID *id)
{
    Board *b = board_of(id);
    if (!b)
        DONE(BCTERR_BOARD_NOT_REQUESTED, "board=%d", id->Handle);
    stop_pacer(b);
    DONE(BCT_OK, "board=%d", id->Handle);
}

/* ---- Analogue input and output (PCI-ADC) ---- */

/* Each channel BCT_AOUT_VOLTAGE (1) or BCT_AOUT_CURRENT (2); the plug reads both the same. */
int BCTInitAOutModes(BCT_BOARD_ID *id, short dev, short chan0, short chan1, short chan2, short chan3)
{
    Board *b = board_of(id);
    short modes[] = { chan0, chan1, chan2, chan3 };
    int status = !b ? BCTERR_BOARD_NOT_REQUESTED : has_device(b, BCT_AOUT, dev);
    for (int i = 0; i < 4 && !status; i++)
        if (modes[i] != 1 && modes[i] != 2)
            status = BCTERR_INITAOUTMODES_FAILED;
    DONE(status, "board=%d, dev=%d, modes=%d %d %d %d", id->Handle, dev, chan0, chan1, chan2, chan3);
}

int BCTAllocate(BCT_BUFFER *buffer, int length)
{
    if (length < 1 || length > 16384)
        DONE(BCTERR_ALLOCATE_FAILED, "length=%d", length);
    memset(buffer, 0, sizeof *buffer);
    buffer->Length = length;
    DONE(BCT_OK, "length=%d", length);
}

int BCTAcquireAPacer(BCT_BOARD_ID *id)
{
    Board *b = board_of(id);
    int status = !b ? BCTERR_BOARD_NOT_REQUESTED
        : !layout[b->type - PCI_PIO][BCT_AIN].devices ? BCTERR_NO_ANALOG_INPUTS
        : b->pacer_acquired ? BCTERR_PACERCLOCKINUSE : BCT_OK;
    if (!status)
        b->pacer_acquired = 1;
    DONE(status, "board=%d", id->Handle);
}

int BCTReleaseAPacer(BCT_BOARD_ID *id)
{
    Board *b = board_of(id);
    int status = !b ? BCTERR_BOARD_NOT_REQUESTED : !b->pacer_acquired ? BCTERR_PACER_NOT_INITIALISED : BCT_OK;
    if (!status)
        b->pacer_acquired = 0;
    DONE(status, "board=%d", id->Handle);
}

/* 0 for an open analogue input handle, else the status that says why not. */
static int ain_handle(BCT_HANDLE *h, Port **p, int gain)
{
    *p = port_of(h);
    return !*p ? BCTERR_UNRECOGNISED_DEVICE : (*p)->type != BCT_AIN ? BCTERR_CHANNEL_NOT_ANALOG_INPUT
        : gain > 3 ? BCTERR_INVALID_GAIN_VALUE : BCT_OK;
}

/* Fills the buffer with samples of the channel, two bytes each, low byte first. */
int BCTReadBlockAin(BCT_BOARD_ID *id, BCT_HANDLE *h, uint8_t chan, uint8_t gain, uint8_t mode,
                    BCT_BUFFER *buffer, int samples, short time)
{
    Board *b = board_of(id);
    Port *p;
    int status = ain_handle(h, &p, gain);
    if (!status)
        status = !b || p->board != b ? BCTERR_BOARD_NOT_REQUESTED
            : !b->pacer_acquired ? BCTERR_NOPACERCLOCK
            : chan > 15 ? BCTERR_INVALID_CHANNEL_NUMBER
            : samples < 1 ? BCTERR_ILLEGAL_NUM_SCANS
            : samples * 2 > buffer->Length ? BCTERR_BUFFER_TOO_SMALL : BCT_OK;
    for (int i = 0; i < samples && !status; i++) {
        unsigned sample = ain_sample(b, chan, gain, mode);
        buffer->Buffer[2 * i] = sample & 0xFF;
        buffer->Buffer[2 * i + 1] = sample >> 8;
    }
    DONE(status, "board=%d, handle=%d, chan=%d, gain=%d, mode=%d, samples=%d, time=%d", id->Handle, h->Handle, chan, gain, mode, samples, time);
}

/* The means of 64 readings each of the zero and the full-scale references. */
int BCTAutoCalAin(BCT_HANDLE *h, uint8_t gain, short *mean_zero, short *mean_fsd)
{
    Port *p;
    int status = ain_handle(h, &p, gain), zero = 0, fsd = 0;
    for (int i = 0; i < 64 && !status; i++) {
        zero += ain_sample(p->board, p->port, gain, 2);
        fsd += ain_sample(p->board, p->port, gain, 3);
    }
    if (!status) {
        *mean_zero = (short)(zero / 64);
        *mean_fsd = (short)(fsd / 64);
    }
    DONE(status, "handle=%d, gain=%d -> zero=%X, fsd=%X", h->Handle, gain, zero / 64, fsd / 64);
}

/* ---- Watchdog (PCI-WDT) ---- */

static Board *wdt_of(BCT_HANDLE *h, int *status)
{
    Port *p = port_of(h);
    *status = !p ? BCTERR_UNRECOGNISED_DEVICE : p->type != BCT_WDT ? BCTERR_NOT_WATCHDOG : BCT_OK;
    return p ? p->board : NULL;
}

/* A refresh or read after an armed timeout ran out: a real card would reset the PC now. */
static void check_watchdog(Board *b)
{
    if (b->wd_deadline && now_ms() > b->wd_deadline) {
        fprintf(stderr, "BCDLL32 stand-in: the watchdog fired, no refresh came within %d s (a real card would reset the PC)\n", b->wd_timeout);
        b->wd_deadline = 0;
    }
}

int BCTSetWdt(BCT_HANDLE *h, BCT_WDT_SETDATA *limits)
{
    int status;
    Board *b = wdt_of(h, &status);
    if (!status)
        b->limits = *limits;
    DONE(status, "handle=%d", h->Handle);
}

/* Nominal supplies in the scales of the card's inputs (0.016 V a count for +3.3 V, 0.0268 for
   +5 V, 0.064 for +12 V and the size of -12 V) and a room temperature in degrees C. The
   interrupt status bits tell the readings above their high limits or below their low ones. */
int BCTReadWdt(BCT_HANDLE *h, BCT_WDT_READDATA *data)
{
    int status;
    Board *b = wdt_of(h, &status);
    if (status)
        DONE(status, "handle=%d", h->Handle);
    check_watchdog(b);
    memset(data, 0, sizeof *data);
    data->IN0_3_3V = (uint8_t)(3.3 / 0.016 + 0.5);
    data->IN1_5V = (uint8_t)(5 / 0.0268 + 0.5);
    data->IN2_12V = (uint8_t)(12 / 0.064 + 0.5);
    data->IN5_Minus12V = (uint8_t)(12 / 0.064 + 0.5);
    data->Temperature = 22;
    const uint8_t *limit = &b->limits.IN0_High_3_3V, *in = &data->IN0_3_3V;
    for (int i = 0; i < 7; i++)
        if (in[i] > limit[2 * i] || in[i] < limit[2 * i + 1])
            *(i < 4 ? &data->InterruptStatus1 : &data->InterruptStatus2) |= 1 << (i < 4 ? i : i - 4);
    if (data->Temperature > b->limits.OverTempHigh)
        data->InterruptStatus1 |= 1 << 4;
    DONE(status, "handle=%d -> %d %d %d %d, %d C, status %X %X", h->Handle, data->IN0_3_3V, data->IN1_5V,
         data->IN2_12V, data->IN5_Minus12V, data->Temperature, data->InterruptStatus1, data->InterruptStatus2);
}

/* Action 0 sets the timeout in seconds and arms it (0 turns the watchdog off), 1 refreshes it,
   2 sets the mask of what may reset the PC, which the stand-in cannot do. */
int BCTWatchdog(BCT_HANDLE *h, short action, uint8_t *data)
{
    int status;
    Board *b = wdt_of(h, &status);
    if (!status && action == 0) {
        b->wd_timeout = *data;
        b->wd_deadline = *data ? now_ms() + *data * 1000.0 : 0;
    } else if (!status && action == 1) {
        check_watchdog(b);
        if (b->wd_timeout)
            b->wd_deadline = now_ms() + b->wd_timeout * 1000.0;
    } else if (!status && action != 2) {
        status = BCTERR_INVALID_WDT_OPERATION;
    }
    DONE(status, "handle=%d, action=%d, data=%d", h->Handle, action, *data);
}
