/// <summary>
/// Defines integer codes in two enums; the message values are written as offsets from 1125, giving
/// the consecutive range 1124 to 1129.
/// </summary>
internal enum message
{
    WMU_RAWDATA_TRANSMIT = 1125 + 4,
    WMU_RAWDATA_RECEIVE = 1125 + 3,
    WMU_INFO = 1125 + 2,
    WMU_DATA = 1125 + 1,
    WMU_STATUS = 1125,
    WMU_START = 1124
}
internal enum status
{
    eSTART_TRANSFER = 12,
    eDIAL = 11,
    eLIST_SEND = 10,
    eLIST_SEND_OLM = 9,
    eSEND_LIST_REQUEST = 8,
    eLIST_RECEIVED = 7,
    eLIST_SEND_AUTOMAT = 6,
    eRECEIVE_LIST_REQUEST = 5,
    eEND_INIT = 4,
    eSTART_INIT = 3,
    eREADY_SEND = 2,
    eREADY_RECEIVEDIR = 1,
    eREADY_RECEIVE = 0,
    /// <summary>
    /// Status values from here on are negative, running -1 to -4, separate from the non-negative
    /// range 0 to 12 above.
    /// </summary>
    eDENIED = -1,
    eERROR = -2,
    eTIMEOUT = -3,
    eOK = -4
}
