/// <summary>
/// Integer codes: window message numbers running 1124 to 1129, then protocol states, where zero and
/// above are steps and negative values are outcomes.
/// </summary>
internal enum message : int
{
    WMU_RAWDATA_TRANSMIT = 1129,
    WMU_RAWDATA_RECEIVE = 1128,
    WMU_INFO = 1127,
    WMU_DATA = 1126,
    WMU_STATUS = 1125,
    WMU_START = 1124,
}

internal enum status : int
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
    /// Outcomes run from -1 down to -4.
    /// </summary>
    eDENIED = -1,
    eERROR = -2,
    eTIMEOUT = -3,
    eOK = -4,
}
