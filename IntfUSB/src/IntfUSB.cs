/*
 * Defines two int-backed enums, message codes numbered 1124 to 1129 and status codes, with
 * missing-XML-documentation warning 1591 suppressed.
 */
#pragma warning disable 1591

internal enum message : int
{
    WMU_START = 1124,
    WMU_STATUS = 1125,
    WMU_DATA = 1126,
    WMU_INFO = 1127,
    WMU_RAWDATA_RECEIVE = 1128,
    WMU_RAWDATA_TRANSMIT = 1129
}

internal enum status : int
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
    /// Negative values, Ok among them, sit apart from the progress states counted up from zero.
    /// </summary>
    eDENIED = -1,
    eERROR = -2,
    eTIMEOUT = -3,
    Ok = -4
}
