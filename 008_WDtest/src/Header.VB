Imports System.Runtime.InteropServices

Module Header
    Public Const INFINITE = -1                             'Infinite timeout
    '-----------------------------------------------------------------
    'Types of boards supported
    Public Const UNKNOWN_BOARD As Short = 0
    Public Const DIP_24 As Short = 1
    Public Const DOP_24 As Short = 2
    Public Const DIO_48 As Short = 3
    Public Const PIO_96 As Short = 4
    Public Const RB_8 As Short = 5
    Public Const PIO_48DB As Short = 6
    Public Const PIO_144P As Short = 7
    Public Const DCM_16 As Short = 8
    Public Const AIP_24 As Short = 9
    Public Const AOP_8 As Short = 10
    Public Const AIP_8D As Short = 11
    Public Const AOP_12D As Short = 12
    Public Const ADC_42 As Short = 13
    Public Const ADC_44D As Short = 14
    Public Const WD_1 As Short = 15
    Public Const DIO_32D As Short = 16

    Public Const PCI_PIO As Short = 17
    Public Const PCI_DIO As Short = 18
    Public Const PCI_ADC As Short = 19
    Public Const PCI_WDT As Short = 20
    Public Const PCI_RLY As Short = 21
    '-----------------------------------------------------------------
    'Type of device
    Public Const BCT_8255 As Short = 0
    Public Const BCT_8254 As Short = 1
    Public Const BCT_ISODIG As Short = 2
    Public Const BCT_AIN As Short = 3
    Public Const BCT_AOUT As Short = 4
    Public Const BCT_WDT As Short = 5
    Public Const BCT_RLY As Short = 6
    '-----------------------------------------------------------------
    'Modes of the 8255 supported and isolated digital I/O
    Public Const MODE_0 As Short = 0
    Public Const MODE_1 As Short = 1
    Public Const MODE_2 As Short = 2
    Public Const MODE_20 As Short = 3
    Public Const MODE_21 As Short = 4
    '-----------------------------------------------------------------
    'Isolated digital I/O port directions
    Public Const INPUT8 As Short = 0
    Public Const OUTPUT8 As Short = 1
    Public Const BIDI As Short = 2
    '-----------------------------------------------------------------
    'Isolated digital I/O port directions
    Public Const NOCARE As Short = 3
    '-----------------------------------------------------------------
    'Ranges valid for analogue input boards
    Public Const ININ As Short = 4
    Public Const OUTOUT As Short = 5
    Public Const INOUT As Short = 6
    Public Const OUTIN As Short = 7
    '-----------------------------------------------------------------
    'Data handler status
    Public Const NO_HANDLER As Short = 0
    '-----------------------------------------------------------------
    'Data handler actions
    Public Const READ_PACER As Short = 1
    Public Const BLOCK_SINGLE_READ As Short = 2
    Public Const BLOCK_DOUBLE_BUFFER_READ As Short = 3
    Public Const BLOCK_SINGLE_WRITE As Short = 4
    Public Const BLOCK_DOUBLE_BUFFER_WRITE As Short = 5
    Public Const BLOCK_REPEATED_WRITE As Short = 6
    '-----------------------------------------------------------------
    'Watchdog timer actions
    Public Const BCT_WD_WRITE_TIMEOUT As Short = 0
    ' Sets write-only watchdog timeout
    Public Const BCT_WD_REFRESH_TIMEOUT As Short = 1
    ' Sets refresh watchdog timeout
    Public Const BCT_WD_WRITE_ENABLE_MASK As Short = 2
    ' Sets write operation enable mask
    Public Const BCT_WD_WRITE_OUTPUT_MASK As Short = 3
    ' Defines write operation instruction behaviour
    'Masks for setting up 8254 based interfaces
    Public Const P8254_CNTR_CTRL_MASK = &HC0S
    ' Allows only the Counter bits
    Public Const P8254_CNTR_DATA_MASK = &H3S
    '   Only the Data held by a counter
    Public Const P8254_CNTR_SHIFT As Short = 6
    '   Number of bits to shift
    Public Const P8254_COUNTER0 = &H0S
    ' Counter 0
    Public Const P8254_COUNTER1 = &H40S
    '   Counter 1
    Public Const P8254_COUNTER2 = &H80S
    '   Counter 2
    Public Const P8254_READBACK = &HC0S
    '   Read status & Count of a Counter
    Public Const P8254_LATCH = &H0S
    '   Command:  Latch the current count of a counter/timer
    Public Const P8254_LSB = &H10S
    '   Read/write LSB Only
    Public Const P8254_MSB = &H20S
    '   Read/write MSB Only
    Public Const P8254_16BITS = &H30S
    '   Read/write LSB then MSB
    Public Const P8254_MODE0 = &H0S
    '   Interrupt on terminal count.
    Public Const P8254_MODE1 = &H2S
    '   Programmable one-shot
    Public Const P8254_MODE2 = &H4S
    '   Rate generator.
    Public Const P8254_MODE3 = &H6S
    '   Square wave rate generator.
    Public Const P8254_MODE4 = &H8S
    '   Software-triggered strobe.
    Public Const P8254_MODE5 = &HAS
    '   Hardware-triggered strobe.
    Public Const P8254_BINARY_COUNTER = &H0S
    Public Const P8254_BCD_COUNTER = &H1S
    'Masks for setting up 8254 based interfaces
    Public Const BCT_CLK_INTERRUPT_MASK = &H1S
    ' Allows only the Interrupt
    Public Const BCT_CLK_INTERRUPT_LOW = &H0S
    'Clock not set to generate interrupts
    Public Const BCT_CLK_INTERRUPT_HIGH = &H1S
    'Clock set to generate Interrupts
    'Mask for allowing only the Source bits
    Public Const BCT_CLK_SRC_MASK = &H6S
    'Number of bits to shift
    Public Const BCT_CLK_SRC_SHIFT = &H1S
    'Clock 0,1,2 is clocked by the onboard timer
    Public Const BCT_CLK_SRC_ONBOARD = &H0S
    'Clock 0,1,2 is clocked by the onboard timer
    Public Const BCT_EXTERN_COUNTER_INPUT1 = &H2S
    'Clock 0 is clocked by external source
    Public Const BCT_CLK_SRC_CHAIN = &H4S
    'Clock 0,1,2 is clocked by the previous clocks ouput
    Public Const BCT_EXTERN_COUNTER_INPUT2 = &H6S
    'Clock 0 is clocked by external source
    'Mask for allowing only the Enable bits
    Public Const BCT_CLK_ENABLE_MASK = &HCS
    'Number of bits to shift
    Public Const BCT_CLK_ENABLE_SHIFT = &H3S
    'Clock 0,1,2 is always enabled
    Public Const BCT_CLK_ENABLED = &H0S
    'Clock 0 is enabled by an external source on port 1
    Public Const BCT_CLK_ENABLE_PORT1 = &H4S
    'Clock 1 is enabled by an external source on port 2
    Public Const BCT_CLK_ENABLE_PORT2 = &H8S
    'Clock 0,1,2 is enabled by the previous clock
    Public Const BCT_CLK_ENABLE_PORT3 = &HCS
    'Masks for setting up combo PIO/DIO cards
    '   Mask for allowing only selected bits to change
    Public Const PCIPIO_CTRLA_MASK_CLK0 = &H43S
    '   Only Port A bits for CLK0 being altered
    Public Const PCIPIO_CTRLB_MASK_CLK0 = &H30S
    '   Only Port B bits for CLK0 being altered
    Public Const PCIPIO_CTRLA_MASK_CLK1 = &HCS
    '   Only Port A bits for CLK1 being altered
    Public Const PCIPIO_CTRLB_MASK_CLK1 = &H4CS
    '   Only Port B bits for CLK1 being altered
    Public Const PCIPIO_CTRLA_MASK_CLK2 = &H30S
    '   Only Port A bits for CLK2 being altered
    Public Const PCIPIO_CTRLB_MASK_CLK2 = &H83S
    '   Only Port B bits for CLK2 being altered
    Public Const PCIDIO_CTRLA_MASK_CLK0 = &H43S
    '   Only Port A bits for CLK0 being altered
    Public Const PCIDIO_CTRLB_MASK_CLK0 = &H1S
    '   Only Port B bits for CLK0 being altered
    Public Const PCIDIO_CTRLA_MASK_CLK1 = &HCS
    '   Only Port A bits for CLK1 being altered
    Public Const PCIDIO_CTRLB_MASK_CLK1 = &H42S
    '   Only Port B bits for CLK1 being altered
    Public Const PCIDIO_CTRLA_MASK_CLK2 = &H30S
    '   Only Port A bits for CLK2 being altered
    Public Const PCIDIO_CTRLB_MASK_CLK2 = &H84S
    'Masks for setting up the combo ADC/DAC/DIO cards
    '   Mask for allowing only selected bits to change
    Public Const PCIADC_CTRL_MASK_CLK0 = &H0S
    '   CLK0 changes ignored
    Public Const PCIADC_CTRL_MASK_CLK1 = &H3S
    '   CLK1 changes ignored
    Public Const PCIADC_CTRL_MASK_CLK2 = &HCS
    '   CLK2 changes ignored
    Public Const PCIADC_AIN_CHANNEL_MASK = &HF0S
    '   Only channel bits for CLK0 being altered
    Public Const PCIADC_AIN_CHANNEL_SHIFT As Short = 4
    '   number of bits to shift to get correct channel
    'Masks for analog input port only
    Public Const PCIADC_AIN_GAIN_MASK = &HCS
    Public Const PCIADC_AIN_GAIN_SHIFT As Short = 2
    Public Const PCIADC_AIN_MODE_MASK = &H3S
    Public Const PCIADC_AIN_MODE_SHIFT As Short = 0
    Public Const PCIADC_AIN_GAIN_1 = &H0S
    Public Const PCIADC_AIN_GAIN_10 = &H1S
    Public Const PCIADC_AIN_GAIN_100 = &H2S
    Public Const PCIADC_AIN_GAIN_1000 = &H3S
    Public Const PCIADC_IN_GAIN1_SETTLE As Short = 23   ' interrupt counts for
    Public Const PCIADC_IN_GAIN10_SETTLE As Short = 24     ' approx 100uS
    Public Const PCIADC_IN_GAIN100_SETTLE As Short = 100
    Public Const PCIADC_IN_GAIN1000_SETTLE As Short = 1000
    ' Differential mode
    Public Const PCIADC_AIN_MODE_SINGLE = &H0S
    Public Const PCIADC_AIN_MODE_DIFFERENTIAL = &H1S
    '   defines for calibration mode
    Public Const PCIADC_AIN_MODE_CALIB_ZERO = &H2S
    Public Const PCIADC_AIN_MODE_CALIB_FSD = &H3S
    'masks for input buffer and combined list
    Public Const PCIADC_AIN_MULTI_CHANNEL = &H80S
    '   Input buffer bits
    Public Const PCIADC_AIN_BUSY = &H1S
    Public Const PCIADC_AIN_FIFO_EMPTY = &H2S
    Public Const PCIADC_AIN_FIFO_HF = &H4S
    Public Const PCIADC_AIN_FIFO_FULL = &H8S
    Public Const PCIADC_AIN_HFIFO_SIZE As Short = 1024
    ' how many points data handler pulls default from fifo
    ' DEFINES FOR AUTOSELECT FEATURE
    Public Const PCIADC_AIN_AUTOSEL = &H1S
    Public Const PCIADC_AIN_LEVEL_TRIGGER = &H2S
    Public Const PCIADC_AIN_CONVERT_NONE = &H3S
    Public Const PCIADC_AIN_CONVERT_SOFTWARE = &H4S
    Public Const PCIADC_AIN_CONVERT_PC0 = &H8S
    Public Const PCIADC_AIN_CONVERT_PC3 = &HCS
    Public Const PCIADC_AIN_CONVERT_COUNTER0 = &H10S
    Public Const PCIADC_AIN_CONVERT_COUNTER1 = &H14S
    Public Const PCIADC_AIN_CONVERT_COUNTER2 = &H18S
    '-----------------------------------------------------------------
    'Return codes
    '
    Public Const BCT_OK As Short = 0
    'Normal state
    Public Const BCTERR_BOARD_BUSY As Short = 1                     'Board already acquiring
    Public Const BCTERR_BOARD_NOT_REQUESTED As Short = 2            'Board not requested
    Public Const BCTERR_BOARD_ALREADY_REQUESTED As Short = 3        'Board already requested
    Public Const BCTERR_NO_GLOBAL_MEMORY As Short = 4               'No global memory available
    Public Const BCTERR_TOO_MANY_BOARDS As Short = 5                'No more boards can be requested
    Public Const BCTERR_GAINS_NOT_SUPPORTED As Short = 6            'This board does not have a selectable gain
    Public Const BCTERR_INVALID_GAIN_VALUE As Short = 7             'Invalid gain value requested (range)
    Public Const BCTERR_NO_ANALOG_CHANNELS As Short = 8             'No analog channels on the board
    Public Const BCTERR_CHANNEL_NOT_ANALOG As Short = 9             'The requested channel is not an analog channel
    Public Const BCTERR_INVALID_RANGE As Short = 10                 'Invalid channel range requested
    Public Const BCTERR_NO_ANALOG_INPUTS As Short = 11              'No analog inputs available
    Public Const BCTERR_CHANNEL_NOT_ANALOG_INPUT As Short = 12      'Invalid analog input requested
    Public Const BCTERR_NULL_POINTER As Short = 13                  'Invalid null pointer passed
    Public Const BCTERR_NO_ANALOG_OUTPUTS As Short = 14             'No analog ouptuts available
    Public Const BCTERR_CHAN_NOT_ANALOG_OUTPUT As Short = 15        'Invalid analog output channel
    Public Const BCTERR_VALUE_OUT_OF_RANGE As Short = 16            'The value passed is out of range
    Public Const BCTERR_ILLEGAL_NUM_CHANS As Short = 17             'Number of channels can't be 0 or > 25
    Public Const BCTERR_NO_IRQ_AVAILABLE As Short = 18              'No free IRQ was found in the system
    Public Const BCTERR_ILLEGAL_CHANS_IN_ARRAY As Short = 19        'Invalid channels in array
    Public Const BCTERR_ILLEGAL_NUM_SCANS As Short = 20             'Invalid number of scans requested
    Public Const BCTERR_LOST_DATA_IN_ISR As Short = 21              'Internal Error: lost some data
    Public Const BCTERR_ILLEGAL_FREQ As Short = 22                  'The desired frequency cannot be generated
    Public Const BCTERR_NO_PROG_DIGITAL As Short = 23               'Cannot program a digital I/O bit on that board
    Public Const BCTERR_INVALID_CHARS As Short = 24                 'Invalid characters found after decimal point
    Public Const BCTERR_INVALID_NUM_CHARS As Short = 25             'More than 8 bits after decimal point
    Public Const BCTERR_PORT_NOT_BIDIRECTIONAL As Short = 26        'Cannot read/write on a non-bidirectional port
    Public Const BCTERR_NOT_DIGITAL_INPUT As Short = 27             'Attempting to read a byte/bit of an output port
    Public Const BCTERR_ILLEGAL_PORT As Short = 28                  'Invalid port requested
    Public Const BCTERR_PORT_NOT_INPUT As Short = 29                'Port is not setup as an input
    Public Const BCTERR_ILLEGAL_BIT As Short = 30                   'Invalid bit requested for read/write
    Public Const BCTERR_NOT_DIGITAL_OUTPUT As Short = 31            'Attempting to write a byte/bit of an input port
    Public Const BCTERR_ILLEGAL_DIGOUT_VALUE As Short = 32          'Invalid byte value given for digital I/O write
    Public Const BCTERR_PORT_NOT_OUTPUT As Short = 33               'Port is not setup as an output
    Public Const BCTERR_NO_COUNTERS As Short = 34                   'No 8254 or simila chip found on board
    Public Const BCTERR_INVALID_COUNTER As Short = 35               'Invalid counter selected for this function
    Public Const BCTERR_INVALID_REF_FREQ As Short = 36              'Invalid reference frequency selected
    Public Const BCTERR_INVALID_OUTPUT_FREQ As Short = 37           'Frequency cannot be gnerated
    Public Const BCTERR_NOT_WATCHDOG As Short = 38                  'The board selected is not a watchdog timer
    Public Const BCTERR_UNRECOGNISED_BOARD As Short = 39            'The supplied baseaddress is not recognised
    Public Const BCTERR_INVALID_BASEADDR As Short = 40              'Invalid co-ordinates used
    Public Const BCTERR_INVALID_IRQ As Short = 41                   'Invalid IRQ used
    Public Const BCTERR_INVALID_DMACHAN As Short = 42               'Invalid DMA CHannel selected
    Public Const BCTERR_NO_DATA As Short = 43                       'No data found in routine
    Public Const BCTERR_STILL_ACQUIRING As Short = 44               'Trying to acquire while still busy acquiring
    Public Const BCTERR_NO_DMA_AVAILABLE As Short = 45              'No DMA is available
    Public Const BCTERR_DMA_IN_USE As Short = 46                    'Selected DMA channel is already in use
    Public Const BCTERR_BUFFER_TOO_SMALL As Short = 47              'Buffer too small in BCGetErrMsg()/BCTGetErrMsg()
    Public Const BCTERR_INVALID_MODE_VALUE As Short = 48            'Invalid 8255/8254 mode chosen
    Public Const BCTERR_HARDWARE_MISSING As Short = 49              'Selected hardware missing
    Public Const BCTERR_UNSUPPORTED_OS As Short = 50                'This routine does not work under this OS
    Public Const BCTERR_GETSERIALNO_FAILED As Short = 51            'Failure getting serial number
    Public Const BCTERR_FAILED_RELEASEBOARDID As Short = 52         'Release failed from BCTReleaseBoardId()...()
    Public Const BCTERR_INVALID_SERIALNO As Short = 53              'Serial number does not represent a board in the system
    Public Const BCTERR_UNRECOGNISED_DEVICECODE As Short = 54       'Device code is invalid or not recognised
    Public Const BCTERR_UNRECOGNISED_PORTCODE As Short = 55         'Port code is invalid or not recognised
    Public Const BCTERR_UNRECOGNISED_DEVICE As Short = 56           'Fail from DeviceIoControl in Windows
    Public Const BCTERR_FAILEDCLOSE As Short = 57                   'Failure to close a device driver
    Public Const BCTERR_READPORT_FAILED As Short = 58               'Failure to read the port in Win32
    Public Const BCTERR_WRITEPORT_FAILED As Short = 59              'Failure to write to the port in Win32
    Public Const BCTERR_INIT8255MODES_FAILED As Short = 60          'Failure to initialise 8255 from Win32 driver
    Public Const BCTERR_NTDRIVER_DEVICESOUTOFORDER As Short = 61    'Devices not listed in right sequence
    Public Const BCTERR_DEVICECODENOTFOUND As Short = 62            'Device code given not recognised by Win32 driver
    Public Const BCTERR_DEVICEOPEN As Short = 63                    'Failure to open the device/driver
    Public Const BCTERR_INVALID8255MODE As Short = 64               'Mode not 0..2
    Public Const BCTERR_INVALIDIODIR As Short = 65                  'Mode 0 needs a valid I/O configuration
    Public Const BCTERR_INVALID_BITNO As Short = 66                 'Bit not in 0..23 range
    Public Const BCTERR_INVALID_BITSET As Short = 67                'Setting bit is not either TRUE or FALSE
    Public Const BCTERR_WRITEBIT_FAILED As Short = 68               'Write bit failed in Windows code
    Public Const BCTERR_INVALID_PACERCLOCK As Short = 69            'Pacer clock selected is not valid
    Public Const BCTERR_NOPACERCLOCK As Short = 70                  'No pacer clock input attached or available
    Public Const BCTERR_PACERCLOCKINUSE As Short = 71               'Another pacer clock is already in use
    Public Const BCTERR_INITPACER_FAILED As Short = 72              'Failure to initialise pacer clock
    Public Const BCTERR_STOPPACER_FAILED As Short = 73              'Failure to stop pacer clock
    Public Const BCTERR_ENABLEINTERUPT_FAILED As Short = 74         'Failure to enable interrupt on pacer clock
    Public Const BCTERR_INITCLOCK_FAILED As Short = 75              'Failure to initialise pacer clock
    Public Const BCTERR_UNEXPECTED_CLOCKNO As Short = 76            'Unexpected clock number found in BCTWinUtils routine
    Public Const BCTERR_UNSUPPORTED_BOARD As Short = 77             'This routine only works with specific boards
    Public Const BCTERR_ADDPACER_FAILED As Short = 78               'AddPacer failed
    Public Const BCTERR_PACER_CLOCK_HANDLES_INUSE As Short = 79     'One or more handles are in use
    Public Const BCTERR_PACER_NOT_INITIALISED As Short = 80         'Pacer not initialised
    Public Const BCTERR_INVALID_INTERRUPT_INDEX As Short = 81       'Invalid interrupt index
    Public Const BCTERR_FAILED_ENABLE_INTERRUPT As Short = 82       'Failure to enable interrupt
    Public Const BCTERR_FAILED_ADD_ACTION As Short = 83             'Failure to add data handler action
    Public Const BCTERR_DISABLEINTERUPT_FAILED As Short = 84        'Failure to disable interrupt
    Public Const BCTERR_CANCELLED As Short = 85                     'User cancelled
    Public Const BCTERR_FAILED_PROGRAM_CNTRLCTRL As Short = 86      'Failure to program control control
    Public Const BCTERR_INVALID_BYTECOUNT As Short = 87             'Invalid byte count
    Public Const BCTERR_FAILED_MAP_BUFFER As Short = 88             'Failure to map a buffer to the Windows process
    Public Const BCTERR_FAILED_LOCK_BUFFER As Short = 89            'Lock of buffer failed
    Public Const BCTERR_FAILED_MAP_BUFFER_SYS As Short = 90         'Failure to map the buffer into the system
    Public Const BCTERR_INTERNAL_DRIVER_ERROR As Short = 91         'Internal driver error
    Public Const BCTERR_FAILED_CREATE_OVERLAP_EVENT As Short = 92   'Failure to create a event handle
    Public Const BCTERR_FAILED_RESET_OVERLAP As Short = 93          'Failure to reset an event handle
    Public Const BCT_IO_PENDING As Short = 94                       'Successful completion of asynchronous I/O
    Public Const BCTERR_WAIT_FAILED As Short = 95                   'Failure to wait
    Public Const BCTERR_ALLOCATE_FAILED As Short = 96               'Failure to allocate memory
    Public Const BCTERR_RELEASE_FAILED As Short = 97                'Failure  to release memory
    Public Const BCTERR_INVALID_IO_DIRECTION As Short = 98          'Invalid I/O direction
    Public Const BCTERR_INIT_ISODIG_MODES_FAILED As Short = 99
    Public Const BCT_NOTIMPLEMENTED As Short = 100                  'Functionality is 'To be implemented'
    Public Const BCTERR_INVALID_DEVICE_NUMBER As Short = 101        'Invalid device number
    Public Const BCTERR_HANDLER_ABORTED As Short = 102              'Data handler aborted by user
    '   A bad return from the ntdriver
    Public Const BCTERR_FAILED_CLEAR_HANDLER As Short = 103         'Failed to clear handler
    Public Const BCTERR_UNSUPPORTED_8255_MODE As Short = 104        'Unsupported 8255 I/O mode board
    Public Const BCTERR_UNSUPPORTED_A_DIRECTION As Short = 105      'Unsupported port A direction
    Public Const BCTERR_UNSUPPORTED_B_DIRECTION As Short = 106      'Unsupported port B direction
    Public Const BCTERR_UNSUPPORTED_C_DIRECTION As Short = 107      'Unsupported port C direction
    Public Const BCTERR_UNSUPPORTED_ISODIG_MODE As Short = 108      'Unsupported I/O digital mode for Iso dig board
    '
    ' Analog I/O errors
    '
    Public Const BCTERR_BLOCKIO_NOT_SUPPORTED As Short = 109
    Public Const BCTERR_ILLEGAL_COMBINATION As Short = 110          'Illegal combination of modes
    Public Const BCTERR_MISSING_OPTION As Short = 111               'Missing option when loading pacer
    Public Const BCTERR_INITAOUTMODES_FAILED As Short = 112         'Initialise of the analogue output modes failed
    Public Const BCTERR_INVALID_CHANNEL_NUMBER As Short = 113       'Invalid channel view the channel handle
    Public Const BCTERR_INPUT_CONVERSION_TIMEOUT As Short = 114     'Timeout while reading or writing AIN/AOUT
    Public Const BCTERR_FIFO_ERROR As Short = 115                   'FIFO overflow in AIN pacer routine
    Public Const BCTERR_AUTOSEL_NOT_SUPPORTED As Short = 116        'Autoselect no supported on this board
    Public Const BCTERR_INVALID_SAMPLE_FREQ As Short = 117          'Invalid sample frequency for ADC
    Public Const BCTERR_READBLOCK_FAILED As Short = 118             'Failure reading a block of analogue input data
    Public Const BCTERR_PACER_CLOCK_HANDLE_INUSE As Short = 119     'Pacer clock handle in use
    Public Const BCTERR_FIFO_OVERFLOW As Short = 120                'Failure FIFO overflow
    Public Const BCTERR_AUTOCAL_NOT_SUPPORTED As Short = 121        'Autocal not supported
    Public Const BCTERR_AUTOCAL_FAILED As Short = 122               'Failure in autocal process
    Public Const BCTERR_INVALID_COUNTER_VALUE As Short = 123        'Invalid count value
    Public Const BCTERR_INVALID_COUNTER_INPUT As Short = 124        'Invalid counter input
    '
    'Watchdog timer errors
    '
    Public Const BCTERR_SETWDT_FAILED As Short = 125                'Failure to set watchdog timer
    Public Const BCTERR_READWDT_FAILED As Short = 126               'Failure ot read the watchdog timer
    Public Const BCTERR_WDTACCESS_TOOSOON As Short = 127            'Access the watchdog timer too soon
    Public Const BCTERR_ACCESS_WDT_FAILED As Short = 128            'Failure to access the watchdog board
    Public Const BCTERR_INVALID_WDT_OPERATION As Short = 129        'Invalid watchdog timer operation specifed
    '
    'Warnings
    '
    Public Const BCTWARN_OUTPUT_VALUES_CLIPPED As Short = 200       'Must ensure I/O <=127
    'Device status warnings
    Public Const BCT_RUNNING As Short = 300                         'Data handler is running
    Public Const BCT_FINISHED As Short = 301                        'Data handler finished
    Public Const BCT_IDLE As Short = 302                            'Data handler is idle
    Public Const BCT_OVERRUN As Short = 303                         'Data handler has overrun
    '   PCI extra drivers
    Public Const BCTERR_PCI_BIOS_NOT_PRESENT As Short = 401         'PCI BIOS not present
    Public Const BCTERR_PCI_BOARD_NOT_FOUND As Short = 402
    Public Const BCTERR_PCI_ISR_NOT_AVAIL As Short = 403            'ISR not available
    Public Const BCTERR_PCI_ISR_FUNCTION_ACTIVE As Short = 404
    Public Const BCTERR_PCI_INVALID_CLKSRC As Short = 405           'Unexpected clock source
    Public Const BCTERR_PCI_INVALID_CLKTYPE As Short = 406          'Unexpected type of clock
    'End Win32 actions

    'API Codes for Boards
    'This numbers are used by data handler routine
    'to perform a specific action with a device.
    '--------------------------------------------------------------*

    '   Maximal interrupt numbers and action definitions
    '
    Public Const MAX_INTERRUPTS As Short = 8
    Public Const MAX_INTERRUPT_ACTIONS As Short = 5

    '  PCIPIO specific identification
    '-------------------------------------------------------------
    '
    Public Const PCIPIO_MAX_INTERRUPTS As Short = 7
    Public Const PCIPIO_INTERRUPT_MASK = &H7FS
    Public Const PCIPIO_INT_AC0 As Short = 0
    Public Const PCIPIO_INT_AC3 As Short = 1
    Public Const PCIPIO_INT_BC0 As Short = 2
    Public Const PCIPIO_INT_BC3 As Short = 3
    Public Const PCIPIO_INT_TIMER0 As Short = 4
    Public Const PCIPIO_INT_TIMER1 As Short = 5
    Public Const PCIPIO_INT_TIMER2 As Short = 6


    '  PCIDIO specific identification
    '-------------------------------------------------------------
    Public Const PCIDIO_MAX_INTERRUPTS As Short = 5
    Public Const PCIDIO_INTERRUPT_MASK = &H1FS
    ' Isolated I/O interrupt action
    Public Const PCIDIO_INT_ISOLOW As Short = 0
    Public Const PCIDIO_INT_ISOHIGH As Short = 1
    'Timer interrupt  definitions
    Public Const PCIDIO_INT_TIMER0 As Short = 2
    Public Const PCIDIO_INT_TIMER1 As Short = 3
    Public Const PCIDIO_INT_TIMER2 As Short = 4

    '  PCIRLY specific identification
    '-------------------------------------------------------------
    Public Const PCIRLY_MAX_INTERRUPTS As Short = 5
    Public Const PCIRLY_INTERRUPT_MASK = &H1FS
    ' Isolated I/O interrupt action
    Public Const PCIRLY_INT_ISOLOW As Short = 0
    Public Const PCIRLY_INT_ISOHIGH As Short = 1
    'Timer interrupt  definitions
    Public Const PCIRLY_INT_TIMER0 As Short = 2
    Public Const PCIRLY_INT_TIMER1 As Short = 3
    Public Const PCIRLY_INT_TIMER2 As Short = 4

    '  Analog input/output interrupt action
    Public Const PCIADC_MAX_INTERRUPTS As Short = 8
    Public Const PCIADC_INTERRUPT_MASK = &HFFS
    Public Const PCIADC_INT_PC0 As Short = 0
    Public Const PCIADC_INT_PC3 As Short = 1
    'Timer clock interrupt action
    Public Const PCIADC_INT_TIMER0 As Short = 2
    Public Const PCIADC_INT_TIMER1 As Short = 3
    Public Const PCIADC_INT_TIMER2 As Short = 4
    'analog input interrupt status
    Public Const PCIADC_INT_ADC_NOT_BUSY As Short = 5
    Public Const PCIADC_INT_FIFO_NOT_EMPTY As Short = 6
    Public Const PCIADC_INT_FIFO_HALF_FULL As Short = 7
    '   PCIWDT specific identification
    '-------------------------------------------------------------
    Public Const PCIWDT_MAX_INTERRUPTS As Short = 3
    Public Const PCIWDT_INTERRUPT_MASK = &HFS
    'Watchdog timer programming
    Public Const PCIWDT_ENA_WATCHDOG As Short = 0
    'Interrupt generated by an external

    Public Const PCIWDT_INT_EXTERNAL As Short = 1                   'interrupt button
    Public Const PCIWDT_LM78 As Short = 2
    Public Const PCIWDT_WATCHDOG As Short = 3

    ' C8254/8255 specific identification.
    '-------------------------------------------------------------
    '   All boards use the same code for identifying the 8255
    '
    '------------------------------------------------------------
    'This identifies the 8255 port available on the board starting at zero.
    Public Const BCT_PORT_A As Short = 0
    Public Const BCT_PORT_B As Short = 1
    Public Const BCT_PORT_C As Short = 2
    Public Const BCT_PORT_ISO As Short = 2
    '       All boards use the same code for identifying the 8254 counter
    'This identifies clock 0, 1 or 2 starting at 0.
    Public Const BCT_CLK_0 As Short = 0
    Public Const BCT_CLK_1 As Short = 1
    Public Const BCT_CLK_2 As Short = 2

    '   8254 specific identification
    '---------------------------------------------------------------
    '
    '   All boards use these codes for selecting the isolated digital
    '   I/O channels

    Public Const ISO_DIG_LOW8 As Short = 0
    Public Const ISO_DIG_HIGH8 As Short = 1
    Public Const ISO_DIG_ALL16 As Short = 2

    '   8114 specific identification
    '-------------------------------------------------------------
    '   All analog input boards use these codes for selecting the
    '   analog input channels
    '
    Public Const BCT_CHAN_0 As Short = 0
    Public Const BCT_CHAN_1 As Short = 1
    Public Const BCT_CHAN_2 As Short = 2
    Public Const BCT_CHAN_3 As Short = 3
    '   Relay board BCI21R  specific identification
    '-------------------------------------------------------------
    '   All analog input boards use these codes for selecting the
    '   analog input channels
    '
    Public Const BCT_RLY_RLY_OUT As Short = 0
    Public Const BCT_RLY_OPTO_IN As Short = 2

    '   All analog output boards use these codes for selecting the
    '   analog output type
    '
    Public Const BCT_AOUT_VOLTAGE As Short = 1
    Public Const BCT_AOUT_CURRENT As Short = 2

    '   Pacer clock parameters
    '-------------------------------------------------------------
    '   The pacer status can be checked with BCTPacerParam(PACER_STATUS)
    Public Const PACER_STATUS As Short = 0
    '   BCTPacerParam(operation, value)
    Public Const PACER_OP As Short = 0
    '   Set a skip interrupt counter (number of interrupts to miss before action occurs)
    Public Const PACER_SKIP_INTERRUPTS As Short = 1
    '  The clock id returned when creating a counter time or hardware interrupt.
    Public Const PACER_CLOCK_ID As Short = 2
    'Current block buffer in use for BLOCK_DOUBLE_BUFFER operations
    Public Const PACER_BUFFER_1 As Short = 3
    Public Const PACER_BUFFER_2 As Short = 4
    'Number of buffers available for BLOCK_SINGLE_BUFFER operations
    Public Const PACER_BUFFER_COUNT As Short = 5

    'Device handles use in BCT_BOARD_ID.DeviceType
    Public Const DEVICE_TYPE_PCIPIO As Short = 41
    Public Const DEVICE_TYPE_PCIDIO As Short = 42
    Public Const DEVICE_TYPE_PCIADC As Short = 43
    Public Const DEVICE_TYPE_PCIWDT As Short = 44
    Public Const DEVICE_TYPE_PCIRLY As Short = 45
    'Device handles use in BC???_HANDLE.DeviceType
    Public Const DEVICE_TYPE_8254 As Short = 51
    Public Const DEVICE_TYPE_8255 As Short = 52
    Public Const DEVICE_TYPE_ISODIG As Short = 53
    Public Const DEVICE_TYPE_AIN As Short = 54
    Public Const DEVICE_TYPE_AOUT As Short = 55
    Public Const DEVICE_TYPE_WDT As Short = 56
    Public Const DEVICE_TYPE_RLY As Short = 57

    Public Structure BCT_BOARD_ID '    Information block for supplied by warewndk.inc warew.dpr project
        '
        ' Aligment is: Integer, 1word, 1byte
        Public Handle As Integer
        Public SerialNo As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=30, ArraySubType:=UnmanagedType.AsAny)> Public DevName() As Byte
        '
        ' Align on 2byte boundry
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=30, ArraySubType:=UnmanagedType.AsAny)> Public Clock0Name() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=30, ArraySubType:=UnmanagedType.AsAny)> Public Clock1Name() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=30, ArraySubType:=UnmanagedType.AsAny)> Public Clock2Name() As Byte
        '
        ' Aligned (integer, dword)
        Public hClock0 As BCT_HANDLE
        Public hClock1 As BCT_HANDLE
        Public hClock2 As BCT_HANDLE
        Public Index As Integer
        Public DeviceType As Integer
    End Structure


    Public Structure BCT_BUFFER
        Public Length As Integer
        Public Sema As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16384, ArraySubType:=UnmanagedType.AsAny)> Public Buffer() As Byte
    End Structure
    '   BCTUserBuffer is now defined in BCTWINUT.H

    'The above identified information is used to statically describe the observed
    'environment.
    ' The BC_BOARD_ID structure contains handle data fo
    ' a pacer or other clock to which is attached a specific device (e.g. 8114 or 8112)
    ' This board structure would contain a pacer clock (1 8254 counter),  a 8255 to program
    ' this clock the A/D chip, a handshake register

    'This is the minimum support for each PCI-based broad. (Compatible with ISA-domain also).
    Public Structure BCT_HANDLE
        Public Handle As Integer                           'Handle
        Public Overlap As OVERLAPPED                       'For asynchronous access from
        'Device Information
        Public DeviceType As Integer                       'The operating system.
        Public BoardType As Integer
        Public nPort As Short
        Public LastError As Integer                        'To be extended to array later
        Public NextTime As Integer                         'For future extension of interrupts
    End Structure

    Public Structure OVERLAPPED
        Public Internal As Integer
        Public InternalHigh As Integer
        Public Offset As Integer
        Public OffsetHigh As Integer
        Public hEvent As Integer
    End Structure

    Public Structure BCT_WDT_SETDATA
        Public IN0_High_3_3V As Byte
        Public IN0_Low_3_3V As Byte
        Public IN1_High_5V As Byte
        Public IN1_Low_5V As Byte
        Public IN2_High_12V As Byte
        Public IN2_Low_12V As Byte
        Public IN3_High As Byte
        Public IN3_Low As Byte
        Public IN4_High As Byte
        Public IN4_Low As Byte
        Public IN5_High_Minus12V As Byte
        Public IN5_Low_Minus12V As Byte
        Public IN6_High As Byte
        Public IN6_Low As Byte
        Public OverTempHigh As Byte
        Public TempHysteresisLow As Byte
        Public Fan1Count As Byte
        Public Fan2count As Byte
        Public Fan3count As Byte
        Public FanRpm As Byte
    End Structure

    Public Structure BCT_WDT_READDATA
        Public IN0_3_3V As Byte
        Public IN1_5V As Byte
        Public IN2_12V As Byte
        Public IN3 As Byte
        Public IN4 As Byte
        Public IN5_Minus12V As Byte
        Public IN6 As Byte
        Public Temperature As Byte
        Public Fan1Count As Byte
        Public Fan2count As Byte
        Public Fan3count As Byte
        Public ExternalInput As Byte
        Public InterruptStatus1 As Byte
        Public InterruptStatus2 As Byte

    End Structure

    Public Declare Function BCTGetBoardId Lib "BCDLL32.DLL" (ByRef pBoardID As BCT_BOARD_ID, ByVal nDevType As Short, ByVal nBoard As Short) As Integer
    Public Declare Function BCTReleaseBoardId Lib "BCDLL32.DLL" (ByRef pBoardID As BCT_BOARD_ID) As Integer
    Public Declare Function BCTFindSerialNo Lib "BCDLL32.DLL" (ByVal nSerial As Integer, ByRef pBoardType As Short, ByRef pBoard As Short) As Integer
    Public Declare Function BCTFindBoardNo Lib "BCDLL32.DLL" (ByVal nSerial As Integer, ByRef pBoardType As Short, ByRef pBoard As Short) As Integer
    Public Declare Function BCTEnumerateBoards Lib "BCDLL32.DLL" (ByVal nIndex As Short, ByRef pBoardType As Short, ByRef pBoard As Short, ByRef nSerial As Integer) As Integer
    Public Declare Function BCTOpen Lib "BCDLL32.DLL" (ByRef pHandle As BCT_HANDLE, ByRef pBoardID As BCT_BOARD_ID, ByVal nDevType As Short, ByVal nDev As Short, ByVal nPort As Short) As Integer
    Public Declare Function BCTClose Lib "BCDLL32.DLL" (ByRef pHandle As BCT_HANDLE) As Integer
    Public Declare Function BCTInit8255Modes Lib "BCDLL32.DLL" (ByRef pBoardID As BCT_BOARD_ID, ByVal nDev As Short, ByVal nMode As Short, ByVal nPortA As Short, ByVal nPortB As Short, ByVal nPortC As Short) As Integer
    Public Declare Function BCTInitPCIDio Lib "BCDLL32.DLL" (ByRef pBoardID As BCT_BOARD_ID, ByVal nDev As Short) As Integer
    Public Declare Function BCTInitIsoDigModes Lib "BCDLL32.DLL" (ByRef pBoardID As BCT_BOARD_ID, ByVal nDev As Short, ByVal nMode As Short, ByVal nPortA As Short, ByVal nPortB As Short, ByVal nPortC As Short) As Integer
    Public Declare Function BCTInitAOutModes Lib "BCDLL32.DLL" (ByRef pBoardID As BCT_BOARD_ID, ByVal nDev As Short, ByVal nChan0 As Short, ByVal nChan1 As Short, ByVal nChan2 As Short, ByVal nChan3 As Short) As Integer
    Public Declare Function BCTReadPort Lib "BCDLL32.DLL" (ByRef pHandle As BCT_HANDLE, ByRef nVal As Byte) As Integer
    Public Declare Function BCTReadPort16 Lib "BCDLL32.DLL" (ByRef pHandle As BCT_HANDLE, ByRef nVal As Short) As Integer
    Public Declare Function BCTReadPortAin Lib "BCDLL32.DLL" (ByRef pHandle As BCT_HANDLE, ByVal nChan As Byte, ByVal nGain As Byte, ByVal nMode As Byte, ByRef nVal As Short) As Integer
    Public Declare Function BCTWritePort Lib "BCDLL32.DLL" (ByRef pHandle As BCT_HANDLE, ByVal nVal As Byte) As Integer
    Public Declare Function BCTWritePort16 Lib "BCDLL32.DLL" (ByRef pHandle As BCT_HANDLE, ByVal nVal As UShort) As Integer
    Public Declare Function BCTWriteBit Lib "BCDLL32.DLL" (ByRef pHandle As BCT_HANDLE, ByVal nBit As Byte, ByVal nVal As Byte) As Integer
    Public Declare Function BCTProgramCounter Lib "BCDLL32.DLL" (ByRef pHandle As BCT_HANDLE, ByVal nSource As Byte) As Integer
    Public Declare Function BCTInitPacer Lib "BCDLL32.DLL" (ByRef pBoardID As BCT_BOARD_ID) As Integer
    Public Declare Function BCTStartPacer Lib "BCDLL32.DLL" (ByRef pBoardID As BCT_BOARD_ID, ByVal nInterval As Integer) As Integer
    Public Declare Function BCTStopPacer Lib "BCDLL32.DLL" (ByRef pBoardID As BCT_BOARD_ID) As Integer
    Public Declare Function BCTAddPacerFunction Lib "BCDLL32.DLL" (ByRef pBoardID As BCT_BOARD_ID, ByVal nOperation As Short, ByRef pVal As Integer) As Integer
    Public Declare Function BCTAddPacerBlockIo Lib "BCDLL32.DLL" (ByRef pHandle As BCT_HANDLE, ByRef pBoardID As BCT_BOARD_ID, ByVal nOperation As Short, ByRef pBuffer1 As BCT_BUFFER, ByRef pBuffer2 As BCT_BUFFER, ByVal nBytes As Integer, ByVal nCount As Integer) As Integer
    Public Declare Function BCTWait Lib "BCDLL32.DLL" (ByRef pHandle As BCT_HANDLE, ByVal delay As Integer) As Integer
    Public Declare Function BCTInitHandle Lib "BCDLL32.DLL" (ByRef pHandle As BCT_HANDLE) As Integer
    Public Declare Function BCTAllocate Lib "BCDLL32.DLL" (ByRef pBctBuf As BCT_BUFFER, ByVal Length As Integer) As Integer
    Public Declare Function BCTRelease Lib "BCDLL32.DLL" (ByRef pBctBuf As BCT_BUFFER) As Integer
    Public Declare Function BCTAcquireAPacer Lib "BCDLL32.DLL" (ByRef pBoardID As BCT_BOARD_ID) As Integer
    Public Declare Function BCTReleaseAPacer Lib "BCDLL32.DLL" (ByRef pBoardID As BCT_BOARD_ID) As Integer
    Public Declare Function BCTReadBlockAin Lib "BCDLL32.DLL" (ByRef pBoardID As BCT_BOARD_ID, ByRef pHandle As BCT_HANDLE, ByVal nChan As Byte, ByVal nGain As Byte, ByVal nMode As Byte, ByRef pBuffer As BCT_BUFFER, ByVal nSamples As Integer, ByVal nTime As Short) As Integer
    Public Declare Function BCTAutoCalAin Lib "BCDLL32.DLL" (ByRef pHandle As BCT_HANDLE, ByVal nGain As Byte, ByRef MeanZero As Short, ByRef MeanFsd As Short) As Integer
    ' Mono cannot marshal a ByRef String in a Declare, so the driver's char * buffer is a StringBuilder.
    Private Declare Sub BCTErr2TxtBuffer Lib "BCDLL32.DLL" Alias "BCTErr2Txt" (ByVal nCode As Integer, ByVal lpanTxt As System.Text.StringBuilder)
    Public Sub BCTErr2Txt(ByVal nCode As Integer, ByRef lpanTxt As String)
        Dim sbTxt As New System.Text.StringBuilder(lpanTxt)
        BCTErr2TxtBuffer(nCode, sbTxt)
        lpanTxt = sbTxt.ToString()
    End Sub
    Public Declare Function BCTSetWdt Lib "BCDLL32.DLL" (ByRef pHandle As BCT_HANDLE, ByRef pData As BCT_WDT_SETDATA) As Integer
    Public Declare Function BCTReadWdt Lib "BCDLL32.DLL" (ByRef pHandle As BCT_HANDLE, ByRef pData As BCT_WDT_READDATA) As Integer
    Public Declare Function BCTWatchdog Lib "BCDLL32.DLL" (ByRef pHandle As BCT_HANDLE, ByVal nAction As Short, ByRef pData As Byte) As Integer
    Public Declare Function BCTGetLastError Lib "BCDLL32.DLL" (ByRef pHandle As BCT_HANDLE, ByRef pErrCode As Integer) As Integer
    Public Declare Function BCTInitPCIRelay Lib "BCDLL32.DLL" (ByRef pBoardId As BCT_BOARD_ID, ByVal nDev As Integer) As Integer

End Module
