/// <summary>
/// Declares state codes for an initialise, list-exchange and transfer sequence, plus custom window
/// message ids.
/// </summary>
internal enum status
{
    eREADY_RECEIVE = 0,
    eREADY_RECEIVEDIR = 1,
    eREADY_SEND = 2,
    eSTART_INIT = 3,
    eEND_INIT = 4,
    eRECEIVE_LIST_REQUEST = 5,
    eLIST_SEND_AUTOMAT = 6,
    eLIST_RECEIVED = 7,
    eSEND_LIST_REQUEST = 8,
    eLIST_SEND_OLM = 9,
    eLIST_SEND = 10,
    eDIAL = 11,
    eSTART_TRANSFER = 12,

    /// <summary>
    /// Outcome codes are negative, so they never collide with the progress steps 0 to 12.
    /// </summary>
    eDENIED = -1,
    eERROR = -2,
    eTIMEOUT = -3,
    eOK = -4
}

internal enum message
{
    /// <summary>
    /// 0x0400 is the Windows WM_USER base, so WMU_START is 1124 and later members count up to 1129.
    /// </summary>
    WMU_START = 0x0400 + 100,
    WMU_STATUS,
    WMU_DATA,
    WMU_INFO,
    WMU_RAWDATA_RECEIVE,
    WMU_RAWDATA_TRANSMIT
}
