''' <summary>
''' Turns a logged machine event, given as an id (KennNummer) and two values (Wert1, Wert2), into a
''' German or English message using four five-column tables: id, Wert1 key, Wert2 key, German text,
''' English text. Each lookup scans its table from the top and takes the first row whose id matches
''' and whose keys fit the values. It then picks the text column from the code stored by
''' SetCountryCode, fills the placeholders and decodes any id-specific bit fields. DebugAllgemein
''' and DebugHG hand an id without a fitting row to DebugOnline, while DebugPL has no fallback. Each
''' lookup catches its own exceptions, logs them and returns an empty string.
''' </summary>
Public Class Debugcodes

    ''' <summary>
    ''' Rows for DebugAllgemein: general machine events 1 to 24, plus status numbers under ids 2000
    ''' and 2500 that are keyed by Wert2. The key columns hold Wert1 and Wert2 values as text. A row
    ''' with both keys blank catches any value pair of its id. Because the scan stops at the first
    ''' fitting row, a blank-keyed row hides every later row of the same id, so the keyed rows of an
    ''' id belong above its blank row. Most rows have a blank Wert1 key, so an empty Wert1 selects
    ''' the first row of its id. The placeholders here are (spg), (x2), (x3), (x4) and (MDB).
    ''' </summary>
    Private AllgemeinDebugCodes(,) As String = {
                                            {"1", "", "", "Automat schaltet ab - Akkuspg: (spg) Volt", "Machine switched off - Accuvoltage: (spg) Volt"},
                                            {"2", "", "", "Automat wurde eingeschaltet - Akkuspg: (spg) Volt", "Machine switched on - Accuvoltage: (spg) Volt"},
                                            {"3", "", "", "Displaybeleuchtung wurde abgeschaltet", "Displaylighting was switched off"},
                                            {"4", "", "", "Automat kann noch nicht abschalten", "Displaylighting was switched on"},
                                            {"5", "", "", "Nummernausgabe", "Number beeing given out"},
                                            {"6", "", "", "Heizung ein/aus", "Heater on/off"},
                                            {"7", "", "", "Kuehlung ein/aus", "Cooling on/off"},
                                            {"8", "", "", "Luefter ein/aus", "Ventilator on/off"},
                                            {"9", "", "", "Beleuchtung(ein / aus)", "Lighting on/off"},
                                            {"10", "", "", "Temperatur 1 melden", "Display temperature 1"},
                                            {"11", "", "", "Temperatur 2 melden", "Display temperature 2"},
                                            {"12", "", "", "IR-aktiv ein/aus", "IR-active on/off"},
                                            {"13", "", "", "Anwahltaste (x3) wurde betätigt - Guthaben: (x4) Euro", "Key (x3) was pressed - Credit: (x4) Euro"},
                                            {"14", "0", "", "Automat nicht erfolgreich konfiguriert", "Machine not successful configured"},
                                            {"14", "1", "", "Automat erfolgreich konfiguriert", "Machine successful configured"},
                                            {"15", "", "", "Motorenreset gestartet", "Reset Motors started"},
                                            {"16", "", "", "Tuben wurden gesetzt", "Tubes were put"},
                                            {"17", "", "", "PC Ansprechfehler, zu langsam geantwortet", "PC response error, Timeout"},
                                            {"18", "", "31", "Jugendschutz - keine Altersfreigabe", "Jute protected"},
                                            {"18", "", "63", "Jugendschutz - Altersfreigabe über Geldkarte", "Jute protected - Age verification through cash card"},
                                            {"18", "", "62", "Jugendschutz - Altersfreigabe über Führerschein", "Jute protected - Age verification through driving licence"},
                                            {"18", "", "", "Jugendschutz - sonstige Altersfreigabe", "Jute protected - other age verification"},
                                            {"19", "1", "", "Münzschaltgerät - Anzahl = (x2)", "Coin mechanism - Count = (x2)"},
                                            {"19", "2", "", "Münzschaltgerät - Kreditsumme = (x2)", "Coin mechanism - total credit = (x2)"},
                                            {"19", "100", "", "Münzschaltgerät - MDB nicht OK", "Coin mechanism - MDB not ok"},
                                            {"19", "101", "", "Münzschaltgerät - MDB OK", "Coin mechanism - MDB ok"},
                                            {"19", "", "", "(MDB)", "(MDB)"},
                                            {"20", "1", "", "Banknotenleser - Anzahl Meldungen = (x2)", "Bill reader - count of messages = (x2)"},
                                            {"20", "2", "", "Banknotenleser - Anzahl gesperrter Scheine = (x2)", "Bill reader - count of grounded bills = (x2)"},
                                            {"20", "3", "", "Banknotenleser - Anzahl Scheine zum Stacker = (x2)", "Bill reader - count of bills to stacker = (x2)"},
                                            {"20", "4", "", "Banknotenleser - Anzahl Scheine aus Holdposition = (x2)", "Bill reader - count of bills from hold position = (x2)"},
                                            {"20", "5", "", "Banknotenleser - Anzahl Scheine zurück = (x2)", "Bill reader - count of bills back = (x2)"},
                                            {"20", "6", "", "Banknotenleser - Anzahl Scheine zu Holdposition = (x2)", "Bill reader - count of bill to hold position = (x2)"},
                                            {"20", "100", "", "Banknotenleser - MDB nicht OK", "Bill reader - MDB not ok"},
                                            {"20", "101", "", "Banknotenleser - MDB OK", "Bill reader - MDB ok"},
                                            {"21", "1", "", "Geldkartenterminal - Anzahl gemelderter Starts = (x2)", "Cash card terminal - count of indicated starts = (x2)"},
                                            {"21", "2", "", "Geldkartenterminal - Wert auf Karte = (x2)", "Cash card terminal - Value from card = (x2)"},
                                            {"21", "100", "", "Geldkartenterminal - MDB nicht OK", "Cash card terminal - MDB not ok"},
                                            {"21", "101", "", "Geldkartenterminal - MDB OK", "Cash card terminal - MDB ok"},
                                            {"22", "", "", "Hoppermeldung", "Hopper message"},
                                            {"23", "", "", "Onlinemodul", "Online module"},
                                            {"23", "100", "", "Onlinemodul - MDB nicht OK", "Online module - MDB not ok"},
                                            {"23", "101", "", "Onlinemodul - MDB OK", "Online module - MDB ok"},
                                            {"24", "", "", "PAS Meldung", "PAS Message"},
                                            {"2000", "", "0", "Robimat - Keine Fehler", "Robimat - No Error"},
                                            {"2000", "", "1", "Robimat - System Watchdog", "Robimat - System Watchdog"},
                                            {"2000", "", "2", "Robimat - System Eeprom Read", "Robimat - System Eeprom Read"},
                                            {"2000", "", "16", "Robimat - Reset MX Null", "Robimat - Reset MX Null"},
                                            {"2000", "", "17", "Robimat - Reset MX Referenz", "Robimat - Reset MX Referenz"},
                                            {"2000", "", "18", "Robimat - Reset MY Null", "Robimat - Reset MY Null"},
                                            {"2000", "", "19", "Robimat - Reset MY Referenz", "Robimat - Reset MY Referenz"},
                                            {"2000", "", "20", "Robimat - Referenz MX Zero", "Robimat - Referenz MX Zero"},
                                            {"2000", "", "21", "Robimat - Referenz MX Referenz", "Robimat - Referenz MX Referenz"},
                                            {"2000", "", "22", "Robimat - Referenz MY Zero", "Robimat - Referenz MY Zero"},
                                            {"2000", "", "23", "Robimat - Referenz MY Referenz", "Robimat - Referenz MY Referenz"},
                                            {"2000", "", "24", "Robimat - Korbvoll MX Zero", "Robimat - Korbvoll MX Zero"},
                                            {"2000", "", "25", "Robimat - Korbvoll MX Referenz", "Robimat - Korbvoll MX Referenz"},
                                            {"2000", "", "26", "Robimat - Korbvoll MY Zero", "Robimat - Korbvoll MY Zero"},
                                            {"2000", "", "27", "Robimat - Korbvoll MY Referenz", "Robimat - Korbvoll MY Referenz"},
                                            {"2000", "", "32", "Robimat - MX Null", "Robimat - MX Null"},
                                            {"2000", "", "33", "Robimat - MX Zero", "Robimat - MX Zero"},
                                            {"2000", "", "34", "Robimat - MX Referenz", "Robimat - MX Referenz"},
                                            {"2000", "", "35", "Robimat - MX Stop", "Robimat - MX Stop"},
                                            {"2000", "", "36", "Robimat - MY Null", "Robimat - MY Null"},
                                            {"2000", "", "37", "Robimat - MY Zero", "Robimat - MY Zero"},
                                            {"2000", "", "38", "Robimat - MY Referenz", "Robimat - MY Referenz"},
                                            {"2000", "", "39", "Robimat - MY Stop", "Robimat - MY Stop"},
                                            {"2000", "", "40", "Robimat - MXMY Null", "Robimat - MXMY Null"},
                                            {"2000", "", "48", "Robimat - Haken nicht eingehakt", "Robimat - Hook not hooked in"},
                                            {"2000", "", "64", "Robimat - Reset Korb nicht hinten", "Robimat - Reset basket not at the back"},
                                            {"2000", "", "65", "Robimat - Reset Korb nicht vorne", "Robimat - Reset basket not at the front"},
                                            {"2000", "", "66", "Robimat - Korb nicht hinten", "Robimat - Basket not at the back"},
                                            {"2000", "", "67", "Robimat - Korb nicht vorne", "Robimat - Basket not at the front"},
                                            {"2000", "", "68", "Robimat - Reset Korb Klappe nicht zu", "Robimat - Reset Basket flap not closed"},
                                            {"2000", "", "69", "Robimat - Klappe vor Ausgabe nicht zu", "Robimat - Flap at delivery unit not closed"},
                                            {"2000", "", "70", "Robimat - Korb Klappe nicht zu", "Robimat - Basket flap not closed"},
                                            {"2000", "", "71", "Robimat - Korb Klappe nicht auf", "Robimat - Basket flap not open"},
                                            {"2000", "", "80", "Robimat - Korb2Rondel - Reset Klappe nicht zu", "Robimat - Korb2Rondel - Reset flap not closed"},
                                            {"2000", "", "81", "Robimat - Korb2Rondel - Reset Korb nicht leer", "Robimat - Korb2Rondel - Reset basket not empty"},
                                            {"2000", "", "82", "Robimat - Korb2Rondel - Klappe nicht zu", "Robimat - Korb2Rondel - Flap not closed"},
                                            {"2000", "", "83", "Robimat - Korb2Rondel - Reset Haken nicht ausgehakt", "Robimat - Korb2Rondel - Reset Hook not unhooked"},
                                            {"2000", "", "84", "Robimat - Korb2Rondel - Korb Klappe nicht zu", "Robimat - Korb2Rondel - Basket flap not closed"},
                                            {"2000", "", "85", "Robimat - Korb2Rondel - Korb nicht leer", "Robimat - Korb2Rondel - Basket not empty"},
                                            {"2000", "", "86", "Robimat - Korb2Rondel - Rondel nicht voll", "Robimat - Korb2Rondel - Delivery carousel not filled"},
                                            {"2000", "", "87", "Robimat - Korb2Rondel - Aushaken Korb Klappe nicht zu", "Robimat - Korb2Rondel - Unhook basket flap not closed"},
                                            {"2000", "", "88", "Robimat - Korb2Rondel - Haken nicht ausgehakt", "Robimat - Korb2Rondel - Hook not unhooked"},
                                            {"2000", "", "96", "Robimat - Reset Rondel nicht innen", "Robimat - Reset delivery carousel not inside"},
                                            {"2000", "", "97", "Robimat - Reset Rondel nicht offen", "Robimat - Reset delivery carousel not open"},
                                            {"2000", "", "98", "Robimat - Rondel nicht innen", "Robimat - Delivery carousel not inside"},
                                            {"2000", "", "99", "Robimat - Rondel nicht offen", "Robimat - Delivery carousel not open"},
                                            {"2000", "", "112", "Robimat - Reset Shutter nicht offen", "Robimat - Reset shutter not open"},
                                            {"2000", "", "113", "Robimat - Reset Shutter nicht zu", "Robimat - Reset shutter not closed"},
                                            {"2000", "", "114", "Robimat - Shutter nicht offen", "Robimat - Shutter not open"},
                                            {"2000", "", "115", "Robimat - Shutter nicht zu", "Robimat - Shutter not closed"},
                                            {"2001", "", "", "Robimat - Temperatur", "Robmimat - temperature"},
                                            {"2500", "", "0", "RobimatXL - Keine:Fehler", "RobimatXL - No_errors"},
                                            {"2500", "", "1", "RobimatXL - Eeprom_InitEWPo", "RobimatXL - Eeprom_InitEWPo"},
                                            {"2500", "", "2", "RobimatXL - Eeprom_ReadPos", "RobimatXL - Eeprom_ReadPos"},
                                            {"2500", "", "3", "RobimatXL - Eeprom_ReadConfig", "RobimatXL - Eeprom_ReadConfig"},
                                            {"2500", "", "4", "RobimatXL - Eeprom_ReadSetup", "RobimatXL - Eeprom_ReadSetup"},
                                            {"2500", "", "5", "RobimatXL - Eeprom_WriteSetup", "RobimatXL - Eeprom_WriteSetup"},
                                            {"2500", "", "7", "RobimatXL - Eeprom_WriteHWTA", "RobimatXL - Eeprom_WriteHWTA"},
                                            {"2500", "", "8", "RobimatXL - Eeprom_ReadPositionCRC", "RobimatXL - Eeprom_ReadPositionCRC"},
                                            {"2500", "", "9", "RobimatXL - Eeprom_ReadConfigCRC", "RobimatXL - Eeprom_ReadConfigCRC"},
                                            {"2500", "", "10", "RobimatXL - Eeprom_ReadHWTA", "RobimatXL - Eeprom_ReadHWTA"},
                                            {"2500", "", "11", "RobimatXL - Eeprom_ReadHWCfgCRC", "RobimatXL - Eeprom_ReadHWCfgCRC"},
                                            {"2500", "", "12", "RobimatXL - Eeprom_ReadHWCfg", "RobimatXL - Eeprom_ReadHWCfg"},
                                            {"2500", "", "13", "RobimatXL - RESET_Eeprom_WriteSetup", "RobimatXL - RESET_Eeprom_WriteSetup"},
                                            {"2500", "", "14", "RobimatXL - Eeprom_WriteHWTAResult", "RobimatXL - Eeprom_WriteHWTAResult"},
                                            {"2500", "", "16", "RobimatXL - WriteSelfHealingReset_EepromNotIdle", "RobimatXL - WriteSelfHealingReset_EepromNotIdle"},
                                            {"2500", "", "17", "RobimatXL - Eeprom_WriteSelfHealingReset", "RobimatXL - Eeprom_WriteSelfHealingReset"},
                                            {"2500", "", "19", "RobimatXL - Eeprom_WriteMaxSelfHealing", "RobimatXL - Eeprom_WriteMaxSelfHealing"},
                                            {"2500", "", "20", "RobimatXL - SearchStat_EepromNotIdle", "RobimatXL - SearchStat_EepromNotIdle"},
                                            {"2500", "", "21", "RobimatXL - Eeprom_SearchStat", "RobimatXL - Eeprom_SearchStat"},
                                            {"2500", "", "22", "RobimatXL - Eeprom_ReadStat", "RobimatXL - Eeprom_ReadStat"},
                                            {"2500", "", "23", "RobimatXL - ReadStat_CRCError", "RobimatXL - ReadStat_CRCError"},
                                            {"2500", "", "32", "RobimatXL - PowerFailure", "RobimatXL - PowerFailure"},
                                            {"2500", "", "33", "RobimatXL - TemperaturePower", "RobimatXL - TemperaturePower"},
                                            {"2500", "", "34", "RobimatXL - DoorSignal not stable", "RobimatXL - DoorSignal not stable"},
                                            {"2500", "", "52", "RobimatXL - NoSensors", "RobimatXL - NoSensors"},
                                            {"2500", "", "53", "RobimatXL - SensorsWrong", "RobimatXL - SensorsWrong"},
                                            {"2500", "", "64", "RobimatXL - Reset_MX_Ok", "RobimatXL - Reset_MX_Ok"},
                                            {"2500", "", "65", "RobimatXL - Reset_MX_Zero", "RobimatXL - Reset_MX_Zero"},
                                            {"2500", "", "66", "RobimatXL - Reset_MX_Ref", "RobimatXL - Reset_MX_Ref"},
                                            {"2500", "", "67", "RobimatXL - Reset_MX_Mode", "RobimatXL - Reset_MX_Mode"},
                                            {"2500", "", "68", "RobimatXL - Reset_MX_EncoderMove", "RobimatXL - Reset_MX_EncoderMove"},
                                            {"2500", "", "69", "RobimatXL - Reset_MX_EncoderHold", "RobimatXL - Reset_MX_EncoderHold"},
                                            {"2500", "", "70", "RobimatXL - Reset_MX_RunTimeout", "RobimatXL - Reset_MX_RunTimeout"},
                                            {"2500", "", "72", "RobimatXL - MX_Ok", "RobimatXL - MX_Ok"},
                                            {"2500", "", "73", "RobimatXL - MX_Zero", "RobimatXL - MX_Zero"},
                                            {"2500", "", "74", "RobimatXL - MX_Ref", "RobimatXL - MX_Ref"},
                                            {"2500", "", "75", "RobimatXL - MX_Mode", "RobimatXL - MX_Mode"},
                                            {"2500", "", "76", "RobimatXL - MX_EncoderMove", "RobimatXL - MX_EncoderMove"},
                                            {"2500", "", "77", "RobimatXL - MX_EncoderHold", "RobimatXL - MX_EncoderHold"},
                                            {"2500", "", "78", "RobimatXL - MX_RunTimeout", "RobimatXL - MX_RunTimeout"},
                                            {"2500", "", "80", "RobimatXL - Reset_MY_Ok", "RobimatXL - Reset_MY_Ok"},
                                            {"2500", "", "81", "RobimatXL - Reset_MY_Zero", "RobimatXL - Reset_MY_Zero"},
                                            {"2500", "", "82", "RobimatXL - Reset_MY_Ref", "RobimatXL - Reset_MY_Ref"},
                                            {"2500", "", "83", "RobimatXL - Reset_MY_Mode", "RobimatXL - Reset_MY_Mode"},
                                            {"2500", "", "84", "RobimatXL - Reset_MY_EncoderMove", "RobimatXL - Reset_MY_EncoderMove"},
                                            {"2500", "", "85", "RobimatXL - Reset_MY_EncoderHold", "RobimatXL - Reset_MY_EncoderHold"},
                                            {"2500", "", "86", "RobimatXL - Reset_MY_RunTimeout", "RobimatXL - Reset_MY_RunTimeout"},
                                            {"2500", "", "88", "RobimatXL - MY_Ok", "RobimatXL - MY_Ok"},
                                            {"2500", "", "89", "RobimatXL - MY_Zero", "RobimatXL - MY_Zero"},
                                            {"2500", "", "90", "RobimatXL - MY_Ref", "RobimatXL - MY_Ref"},
                                            {"2500", "", "91", "RobimatXL - MY_Mode", "RobimatXL - MY_Mode"},
                                            {"2500", "", "92", "RobimatXL - MY_EncoderMove", "RobimatXL - MY_EncoderMove"},
                                            {"2500", "", "93", "RobimatXL - MY_EncoderHold", "RobimatXL - MY_EncoderHold"},
                                            {"2500", "", "94", "RobimatXL - MY_RunTimeout", "RobimatXL - MY_RunTimeout"},
                                            {"2500", "", "112", "RobimatXL - RESET_ShutterTimeout", "RobimatXL - RESET_ShutterTimeout"},
                                            {"2500", "", "113", "RobimatXL - RESET_ShutterNichtZu", "RobimatXL - RESET_ShutterNichtZu"},
                                            {"2500", "", "114", "RobimatXL - RESET_ShutterNichtVerriegelt", "RobimatXL - RESET_ShutterNichtVerriegelt"},
                                            {"2500", "", "115", "RobimatXL - RESET_ShutterNichtEntriegelt", "RobimatXL - RESET_ShutterNichtEntriegelt"},
                                            {"2500", "", "116", "RobimatXL - RESET_TEST_ShutterNichtAuf", "RobimatXL - RESET_TEST_ShutterNichtAuf"},
                                            {"2500", "", "117", "RobimatXL - RESET_TEST_ShutterNichtZu", "RobimatXL - RESET_TEST_ShutterNichtZu"},
                                            {"2500", "", "120", "RobimatXL - ShutterTimeout", "RobimatXL - ShutterTimeout"},
                                            {"2500", "", "121", "RobimatXL - ShutterNichtVerriegelt", "RobimatXL - ShutterNichtVerriegelt"},
                                            {"2500", "", "122", "RobimatXL - ShutterNichtEntriegelt", "RobimatXL - ShutterNichtEntriegelt"},
                                            {"2500", "", "123", "RobimatXL - ShutterNichtAuf", "RobimatXL - ShutterNichtAuf"},
                                            {"2500", "", "124", "RobimatXL - ShutterNichtZu", "RobimatXL - ShutterNichtZu"},
                                            {"2500", "", "162", "RobimatXL - ReadPosition_EepromNotIdle", "RobimatXL - ReadPosition_EepromNotIdle"},
                                            {"2500", "", "164", "RobimatXL - InitEWPo_EepromNotIdle", "RobimatXL - InitEWPo_EepromNotIdle"},
                                            {"2500", "", "165", "RobimatXL - ReadHWCfgCRC_EepromNotIdle", "RobimatXL - ReadHWCfgCRC_EepromNotIdle"},
                                            {"2500", "", "166", "RobimatXL - WriteHWTA_EepromNotIdle", "RobimatXL - WriteHWTA_EepromNotIdle"},
                                            {"2500", "", "167", "RobimatXL - RESELECT_ReadPosition_EepromNotIdle", "RobimatXL - RESELECT_ReadPosition_EepromNotIdle"},
                                            {"2500", "", "168", "RobimatXL - PldVersion_Invalid", "RobimatXL - PldVersion_Invalid"},
                                            {"2500", "", "169", "RobimatXL - PositionCRC_Invalid", "RobimatXL - PositionCRC_Invalid"},
                                            {"2500", "", "170", "RobimatXL - ConfigCRC_Invalid", "RobimatXL - ConfigCRC_Invalid"},
                                            {"2500", "", "171", "RobimatXL - Config_Invalid", "RobimatXL - Config_Invalid"},
                                            {"2500", "", "172", "RobimatXL - HWCfgCRC_Invalid", "RobimatXL - HWCfgCRC_Invalid"},
                                            {"2500", "", "173", "RobimatXL - HWCfg_Invalid", "RobimatXL - HWCfg_Invalid"},
                                            {"2500", "", "194", "RobimatXL - WARNING_WahlIllegal", "RobimatXL - WARNING_WahlIllegal"},
                                            {"2500", "", "196", "RobimatXL - WARNING_WahlLeer", "RobimatXL - WARNING_WahlLeer"},
                                            {"2500", "", "197", "RobimatXL - WARNING_WahlLeer_BlockadeErkannt", "RobimatXL - WARNING_WahlLeer_BlockadeErkannt"},
                                            {"2500", "", "198", "RobimatXL - WARNING_LiftWrong", "RobimatXL - WARNING_LiftWrong"},
                                            {"2500", "", "200", "RobimatXL - WARNING_HoleProdukt_VorStartKorbVoll", "RobimatXL - WARNING_HoleProdukt_VorStartKorbVoll"},
                                            {"2500", "", "201", "RobimatXL - WARNING_HoleProdukt_ErstNachStopKorbVoll", "RobimatXL - WARNING_HoleProdukt_ErstNachStopKorbVoll"},
                                            {"2500", "", "202", "RobimatXL - WARNING_HoleProdukt_NachStopKorbNichtVoll", "RobimatXL - WARNING_HoleProdukt_NachStopKorbNichtVoll"},
                                            {"2500", "", "209", "RobimatXL - WARNING_RemoteReset", "RobimatXL - WARNING_RemoteReset"},
                                            {"2500", "", "210", "RobimatXL - WARNING_SelfHealingReset", "RobimatXL - WARNING_SelfHealingReset"},
                                            {"2500", "", "211", "RobimatXL - WARNING_INT", "RobimatXL - WARNING_INT"},
                                            {"2500", "", "212", "RobimatXL - WARNING_DEBUG_DoVend", "RobimatXL - WARNING_DEBUG_DoVend"},
                                            {"2500", "", "213", "RobimatXL - WARNING_DEBUG_EmptyVend", "RobimatXL - WARNING_DEBUG_EmptyVend"},
                                            {"2500", "", "214", "RobimatXL - WARNING_DEBUG_AgainEmptyVend", "RobimatXL - WARNING_DEBUG_AgainEmptyVend"},
                                            {"2500", "", "216", "RobimatXL - WARNING_Robimator", "RobimatXL - WARNING_Robimator"},
                                            {"2500", "", "217", "RobimatXL - WARNING_RobMenu", "RobimatXL - WARNING_RobMenu"},
                                            {"2500", "", "218", "RobimatXL - WARNING_DoorClosed", "RobimatXL - WARNING_DoorClosed"},
                                            {"2500", "", "219", "RobimatXL - ErrorWarnListPointer", "RobimatXL - ErrorWarnListPointer"},
                                            {"2500", "", "221", "RobimatXL - WARNING_VorProduktHolen_KorbZuerstVoll", "RobimatXL - WARNING_VorProduktHolen_KorbZuerstVoll"},
                                            {"2500", "", "223", "RobimatXL - WARNING_StatisticInitialized", "RobimatXL - WARNING_StatisticInitialized"},
                                            {"2500", "", "240", "RobimatXL - WARNING_WatchDog", "RobimatXL - WARNING_WatchDog"},
                                            {"2500", "", "248", "RobimatXL - WARNING_MotorBlockiert", "RobimatXL - WARNING_MotorBlockiert"},
                                            {"2500", "", "249", "RobimatXL - WARNING_MotorNichtMehrBlockiert", "RobimatXL - WARNING_MotorNichtMehrBlockiert"},
                                            {"2500", "", "250", "RobimatXL - WARNING_ShutterBlockiert", "RobimatXL - WARNING_ShutterBlockiert"},
                                            {"2500", "", "251", "RobimatXL - WARNING_ShutterNichtMehrBlockiert", "RobimatXL - WARNING_ShutterNichtMehrBlockiert"},
                                            {"2500", "", "252", "RobimatXL - WARNING_KorbVoll", "RobimatXL - WARNING_KorbVoll"},
                                            {"2500", "", "253", "RobimatXL - WARNING_KorbNichtMehrVoll", "RobimatXL - WARNING_KorbNichtMehrVoll"},
                                            {"2500", "", "254", "RobimatXL - VendCounter", "RobimatXL - VendCounter"},
                                            {"2500", "", "255", "RobimatXL - PowerUp", "RobimatXL - PowerUp"}
                                                                               }

    ''' <summary>
    ''' Rows for DebugPL, ids 1000 to 1009. Under 1001 the Wert2 key is a result code whose
    ''' hexadecimal form is repeated in the text: 26 shows (1a), 512 shows (200) and 4097 shows
    ''' (1001). Every row has a blank Wert1 key, so an empty Wert1 selects the first row of the id.
    ''' Keys may repeat: 79 appears twice under 1001, and the upper row wins. The 1001 rows are not
    ''' in numeric order, which the linear scan does not need. There is no blank-keyed row for 1001,
    ''' so a Wert2 with no row of its own finds nothing unless Wert1 is empty.
    ''' </summary>
    Private PLDebugCodes(,) As String = {
                                            {"1000", "", "0", "Anruftätigkeit - Regelanruf", "Telephone call activity - Regular call"},
                                            {"1000", "", "1", "Anruftätigkeit - eingehender Anruf", "Telephone call activity - incoming call"},
                                            {"1000", "", "2", "Anruftätigkeit - Anrufende", "Telephone call activity - Call finished"},
                                            {"1000", "", "", "Anruftätigkeit - (befehle)", "Telephone call activity - (befehle)"},
                                            {"1001", "", "0", "Aufladung war erfolgreich (00)", "Top-up successfully completed (00)"},
                                            {"1001", "", "1", "Keine Aufladung möglich - Tür offen", "No transaction available - door open"},
                                            {"1001", "", "16", "Undefinierter Druckerstatus", "Undefined printer state"},
                                            {"1001", "", "17", "Undefinierter Druckerstatus", "Undefined printer state"},
                                            {"1001", "", "26", "Nummer unbekannt (1a)", "Number unknown (1a)"},
                                            {"1001", "", "27", "Ablehnung Ladezentrale (1b)", "Rejection top-up control centre (1b)"},
                                            {"1001", "", "28", "Ablehnung Ladezentrale (1c)", "Rejection top-up control centre (1c)"},
                                            {"1001", "", "44", "Ablehnung Ladezentrale (2c)", "Rejection top-up control centre (2c)"},
                                            {"1001", "", "30", "Aufladeobergrenze erreicht (1e)", "Top-up maximum reached (1e)"},
                                            {"1001", "", "31", "Aufladesperre (1f)", "Top-up lock-up (1f)"},
                                            {"1001", "", "45", "Rufnummer unbekannt (2d)", "Telephone number unknown (2d)"},
                                            {"1001", "", "79", "Produkt nicht vorrätig (4f)", "Product not available (4f)"},
                                            {"1001", "", "253", "Vorgang(abgebrochen) (fd)", "Process aborted (fd)"},
                                            {"1001", "", "18", "Transaktion(ungültig) (12)", "Transaction invalid (12)"},
                                            {"1001", "", "42", "Interner AS-Fehler (2a)", "Internal AS-error (2a)"},
                                            {"1001", "", "43", "Verbindungsfehler innerhalb AS-Bereich (2b)", "Connection error within AS-area (2b)"},
                                            {"1001", "", "46", "Sonstiger Fehler (2e)", "Other error (2e)"},
                                            {"1001", "", "47", "Originalrequest nicht gefunden (2f)", "Original request not found (2f)"},
                                            {"1001", "", "48", "Formatfehler (30)", "Format error (30)"},
                                            {"1001", "", "58", "Formatfehler (3a)", "Format error (3a)"},
                                            {"1001", "", "59", "Formatfehler (3b)", "Format error (3b)"},
                                            {"1001", "", "60", "Formatfehler (3c)", "Format error (3c)"},
                                            {"1001", "", "61", "Formatfehler (3d)", "Format error (3d)"},
                                            {"1001", "", "62", "Formatfehler (3e)", "Format error (3e)"},
                                            {"1001", "", "63", "Formatfehler (3f)", "Format error (3f)"},
                                            {"1001", "", "154", "Prepaid außerhalb der Öffnungszeiten (9a)", "Prepaid outside opening hours (9a)"},
                                            {"1001", "", "52", "Verschlüsselungsfehler (34)", "Coding error (34)"},
                                            {"1001", "", "134", "Stammdatenfehler (86)", "Master data error (86)"},
                                            {"1001", "", "145", "Produkt(ausverkauft) (91)", "Product sold out (91)"},
                                            {"1001", "", "152", "Tracenummer nicht aufsteigend (98)", "Trace number not rising (98)"},
                                            {"1001", "", "512", "kein(Transfer) (200)", "No transfer (200)"},
                                            {"1001", "", "4097", "keine(Antwort) (1001)", "No(answer) (1001)"},
                                            {"1001", "", "4098", "Msg(defekt) (1002)", "MSG(defective) (1002)"},
                                            {"1001", "", "4099", "CRC(Fehler) (1003)", "CRC error (1003)"},
                                            {"1001", "", "4100", "keine(Verbindung) (1004)", "No(connection) (1004)"},
                                            {"1001", "", "4101", "keine Antwort 2 (1005)", "No answer 2 (1005)"},
                                            {"1001", "", "4102", "Verbindung(verloren) (1006)", "Connection(lost) (1006"},
                                            {"1001", "", "4352", "Benutzerabbruch (1100)", "Aborted by user (1100)"},
                                            {"1001", "", "4353", "Journalfehler (1101)", "Journal error (1101"},
                                            {"1001", "", "4608", "Kein(Autostorno (1200)", "No(auto - cancellation) (1200)"},
                                            {"1001", "", "4864", "Druckerfehler (1300)", "Printer error (1300)"},
                                            {"1001", "", "5376", "Vorgang(unterbrochen) (1500)", "Process(interrupted) (1500)"},
                                            {"1001", "", "5632", "Diagnose(erforderlich) (1600)", "Diagnosis(required) (1600)"},
                                            {"1001", "", "65", "A - GPRS kein LCP ACK (41)", "A - GPRS no LCP ACK (41)"},
                                            {"1001", "", "66", "B - Server LCP ACK (42)", "B - Server LCP ACK (42)"},
                                            {"1001", "", "67", "C - Modem LCP ACK (43)", "C - Modem LCP ACK (43)"},
                                            {"1001", "", "68", "D - Druckerfehler vorhanden (44)", "D - Printer error occurred (44)"},
                                            {"1001", "", "69", "E - PAP Antwort (45)", "E - PAP answer (45)"},
                                            {"1001", "", "70", "F - Keine Providerdaten vorhanden (46)", "F - No provider data available (46)"},
                                            {"1001", "", "71", "G - Keine IP-Adresse zugewiesen (47)", "G - No IP-address assigned (47)"},
                                            {"1001", "", "72", "H - Geldbetrag stimmt nicht überein (48)", "H - Amount not concurrent (48)"},
                                            {"1001", "", "73", "I - IMSI Fehler (49)", "I - IMSI error (49)"},
                                            {"1001", "", "74", "J - Command Fehler (4a)", "J - Command error (4a)"},
                                            {"1001", "", "75", "K - GPRS-Anwahl abgewiesen (4b)", "K - GPRS-call rejected (4b)"},
                                            {"1001", "", "76", "L - Kein GSM Netz erreichbar (4c)", "L - No GSM net to be reached (4c)"},
                                            {"1001", "", "77", "M - Fehler beim Verschlüsseln (4d)", "M - Error on encoding (4d)"},
                                            {"1001", "", "78", "N - Kein erstes gültiges UDP-Paket (4e)", "N - No first valid UDP-package (4e)"},
                                            {"1001", "", "79", "O - Paketinhalt von Paket 1 ungültig (4f)", "O - Package contents of package 1 invalid (4f)"},
                                            {"1001", "", "80", "P - Paket 3 und 4 keine gültigen UDP-Pakete (50)", "P - Package 3 and 4 no valid UDP-packages (50)"},
                                            {"1001", "", "81", "Q - Paketinhalt von Paket 4 ungültig (51)", "Q - Package contents of package 4 invalid (51)"},
                                            {"1001", "", "82", "R - Fehler beim Entschlüsseln (52)", "R - Error on decoding (52)"},
                                            {"1001", "", "83", "S - Paketinhalt von Paket 3 ungültig (53)", "S - Package contents of package 3 invalid (53)"},
                                            {"1001", "", "84", "T - Druckerfehler (54)", "T - Printer error (54)"},
                                            {"1001", "", "85", "U - Paket 6 kein gültiges UDP-Paket (55)", "U - Package 6 no valid UDP-package (55)"},
                                            {"1001", "", "86", "V - Paketinhalt von Paket 6 ungültig (56)", "V - Package contents of package 6 invalid (56)"},
                                            {"1001", "", "87", "W - Paket 6 keinen gültigen Status (57)", "W - Package 6 no valid status (57)"},
                                            {"1001", "", "88", "X - entschlüsselte Daten sind fehlerhaft (58)", "X - Decoded data are incorrect (58)"},
                                            {"1001", "", "89", "Y - GSM-Fallback hat nicht funktioniert (59)", "Y - GSM-fallback failed (59)"},
                                            {"1001", "", "90", "Z - Pin am Server ausverkauft (5a)", "Z - Pin sold out on server (5a)"},
                                            {"1001", "", "255", "Unsicherer(Verkaufsvorgang) (ff)", "Insecure vending process (ff)"},
                                            {"1002", "", "", "Warnungsbuffer", "Warning buffer"},
                                            {"1003", "", "", "OLM-Menü - Bereich (Taste)", "OLM menu - area "},
                                            {"1004", "", "0", "Taste - Kassenschluss", "Button - Cashing-up"},
                                            {"1004", "", "1", "Taste - Abbrechnung", "Button - Accounting"},
                                            {"1004", "", "2", "Beleg gedruckt", "Voucher printed"},
                                            {"1005", "", "0", "Reset - OLM", "Reset - OLM"},
                                            {"1005", "", "1", "Reset - Modem", "Reset - Modem"},
                                            {"1006", "", "", "Letzte An-Zeit vom OLM: (x2) sek.", "Last On-time of OLM: (x2) sec."},
                                            {"1007", "", "0", "Watchdog - Main-Watchdog ausgelöst", "Watchdog - Main-Watchdog triggered"},
                                            {"1007", "", "1", "Watchdog - Anruf-Watchdog ausgelöst", "Watchdog - Call-Watchdog triggered"},
                                            {"1007", "", "2", "Watchdog - Poll-Watchdog ausgelöst", "Watchdog - Poll-Watchdog triggered"},
                                            {"1007", "", "3", "Watchdog - An-Watchdog ausgelöst", "Watchdog - On-Watchdog triggered"},
                                            {"1007", "", "4", "Watchdog - Gedruckt-Watchdog ausgelöst", "Watchdog - Printed-Watchdog triggered"},
                                            {"1007", "", "5", "Watchdog - Ausverkauft-Watchdog ausgelöst", "Watchdog - Soldout-Watchdog triggered"},
                                            {"1007", "", "6", "Watchdog - Fehlverkaufs-Watchdog ausgelöst", "Watchdog - Incorrect vend-Watchdog triggered"},
                                            {"1007", "", "7", "Watchdog - Kassenschluss-Watchdog ausgelöst", "Watchdog - Cashing-up-Watchdog triggered"},
                                            {"1008", "", "0", "Fehlerhafte (gedruckt) MDB-Datenmeldung", "Wrong (gedruckt) MDB-Data-message"},
                                            {"1008", "", "1", "Fehlerhafte (soldout) MDB-Datenmeldung", "Wrong (soldout) MDB-Data-message"},
                                            {"1009", "", "0", "Statusmeldung - nicht gesendet", "Status message - not sent"},
                                            {"1009", "", "1", "Statusmeldung - gesendet", "Status message - sent"}
                                                                              }

    ''' <summary>
    ''' Rows for DebugOnline, which DebugAllgemein and DebugHG also use when their own table has no
    ''' match. (befehle) is filled in only for ids 1000 and 1001 and (Taste) only for id 1003.
    ''' </summary>
    Private OnlineDebugCodes(,) As String = {
                                            {"1000", "", "0", "GSM-Daten - Regelanruf", "GSM-data - Regular call"},
                                            {"1000", "", "1", "GSM-Daten - eingehender Anruf", "GSM-data - incoming call"},
                                            {"1000", "", "2", "GSM-Daten - Anrufende", "GSM-data - Call finished"},
                                            {"1000", "", "", "GSM-Daten - (befehle)", "GSM-data - (befehle)"},
                                            {"1001", "", "0", "TCP/IP-Daten - Übertragung zur Auditzeit", "TCP/IP-data - connection on audit time"},
                                            {"1001", "", "1", "TCP/IP-Daten - eingehende Verbindung", "TCP/IP-data - incoming connection"},
                                            {"1001", "", "2", "TCP/IP-Daten - Verbindungsende", "TCP/IP-data - connection finished"},
                                            {"1001", "", "", "TCP/IP-Daten - (befehle)", "TCP/IP-data - (befehle)"},
                                            {"1002", "", "", "Warnungsbuffer", "Warning buffer"},
                                            {"1003", "", "", "OLM-Menü - Bereich (Taste)", "OLM menu - area "},
                                            {"1004", "", "0", "Taste - Kassenschluss", "Button - Cashing-up"},
                                            {"1004", "", "1", "Taste - Abbrechnung", "Button - Accounting"},
                                            {"1004", "", "2", "Beleg gedruckt", "Voucher printed"},
                                            {"1005", "", "0", "Reset - OLM", "Reset - OLM"},
                                            {"1005", "", "1", "Reset - Modem", "Reset - Modem"},
                                            {"1006", "", "", "Letzte An-Zeit vom OLM: (x2) sek.", "Last On-time of OLM: (x2) sec."},
                                            {"1007", "", "0", "Watchdog - Main-Watchdog ausgelöst", "Watchdog - Main-Watchdog triggered"},
                                            {"1007", "", "1", "Watchdog - Anruf-Watchdog ausgelöst", "Watchdog - Call-Watchdog triggered"},
                                            {"1007", "", "2", "Watchdog - Poll-Watchdog ausgelöst", "Watchdog - Poll-Watchdog triggered"},
                                            {"1007", "", "3", "Watchdog - An-Watchdog ausgelöst", "Watchdog - On-Watchdog triggered"},
                                            {"1007", "", "4", "Watchdog - Gedruckt-Watchdog ausgelöst", "Watchdog - Printed-Watchdog triggered"},
                                            {"1007", "", "5", "Watchdog - Ausverkauft-Watchdog ausgelöst", "Watchdog - Soldout-Watchdog triggered"},
                                            {"1007", "", "6", "Watchdog - Fehlverkaufs-Watchdog ausgelöst", "Watchdog - Incorrect vend-Watchdog triggered"},
                                            {"1007", "", "7", "Watchdog - Kassenschluss-Watchdog ausgelöst", "Watchdog - Cashing-up-Watchdog triggered"},
                                            {"1008", "", "0", "Fehlerhafte (gedruckt) MDB-Datenmeldung", "Wrong (gedruckt) MDB-Data-message"},
                                            {"1008", "", "1", "Fehlerhafte (soldout) MDB-Datenmeldung", "Wrong (soldout) MDB-Data-message"},
                                            {"1009", "", "0", "Statusmeldung - nicht gesendet", "Status message - not sent"},
                                            {"1009", "", "1", "Statusmeldung - gesendet", "Status message - sent"}
                                                                               }

    ''' <summary>
    ''' Rows read only by DebugHG: machine events 1 to 52 and panel events 500 to 506. No id is 1000
    ''' or higher, so those ids reach DebugOnline through the fallback. Under ids such as 19 and 506
    ''' both keys are set, but a row is taken as soon as either key equals its value, so row order
    ''' decides between rows that share one key. The English id 22 texts join Delete and the rest
    ''' with ChrW(160), a non-breaking space. The placeholders here are (x1), (x2), (x3), (x4) and
    ''' (x5).
    ''' </summary>
    Private HGDebugCodes(,) As String = {
                                            {"1", "", "", "Automat hat sich abgeschaltet", "Machine switched off"},
                                            {"2", "", "", "Automat wurde eingeschaltet", "Machine switched on"},
                                            {"3", "", "", "Display und Drucker wurden abgeschaltet", "Display and printer was switched off"},
                                            {"4", "", "", "Display und Drucker wurden eingeschaltet", "Display and printer was switched on"},
                                            {"5", "", "", "Nummernausgabe - Upload Init", "Number beeing given out - upload init"},
                                            {"6", "", "", "Heizung ein/aus", "Heater on/off"},
                                            {"7", "", "", "Kuehlung ein/aus", "Cooling on/off"},
                                            {"8", "", "", "Luefter ein/aus", "Ventilator on/off"},
                                            {"9", "", "", "Beleuchtung(ein / aus)", "Lighting on/off"},
                                            {"10", "", "", "Temperatur 1 melden", "Display temperature 1"},
                                            {"11", "", "", "Temperatur 2 melden", "Display temperature 2"},
                                            {"12", "", "", "IR-aktiv ein/aus", "IR-active on/off"},
                                            {"13", "", "", "Anwahltaste (x3) wurde betätigt - Guthaben: (x4) Euro", "Key (x3) was pressed - Credit: (x4) Euro"},
                                            {"14", "0", "", "Automat nicht erfolgreich konfiguriert", "Machine not successful configured"},
                                            {"14", "1", "", "Automat erfolgreich konfiguriert", "Machine successful configured"},
                                            {"15", "", "", "Bechertimeout", "Cup timeout"},
                                            {"17", "", "", "Variantenwechsel - Letzte Variante: (x2)", "Change of version - Last version: (x2)"},
                                            {"18", "", "", "Preis/Zuordnung geändert", "Prices/allocations changed "},
                                            {"19", "0", "1", "Reinigung durchgeführt ohne Tablette", "Cleaning completed without Tablette"},
                                            {"19", "1", "1", "Reinigung durchgeführt mit Tablette", "Cleaning completed with Tablette"},
                                            {"19", "", "2", "Spülen durchgeführt", "Rinsing completed"},
                                            {"19", "", "3", "Reinigung Milchteil durchgeführt", "Cleaning milk part completed"},
                                            {"19", "", "4", "Dampfboiler spülen durchgeführt", "Rinse steam boiler completed"},
                                            {"20", "", "", "Menüebene betreten", "Menu level entered"},
                                            {"21", "", "0", "Differenzierte Fehlercodes - alles in Ordnung", "Precise error codes - ok"},
                                            {"21", "", "1", "Differenzierte Fehlercodes - oberer Füllst. nach Spülprogramm ohne Zulauf", "Precise error codes"},
                                            {"21", "", "2", "Differenzierte Fehlercodes - oberer Füllst. nur mit geöffnetem Zulaufventil 1 nach max 18s erreicht", "Precise error codes"},
                                            {"21", "", "3", "Differenzierte Fehlercodes - oberer Füllst. nur mit geöffnetem Zulaufventil 2 nach max 18s erreicht", "Precise error codes"},
                                            {"22", "", "1", "Gesamtstatistik gelöscht", "Delete" & ChrW(160) & "complete statistics"},
                                            {"22", "", "2", "Kurzzeitstatistik gelöscht nach Auslesen", "Delete shorttime-statistics after read"},
                                            {"22", "", "3", "Kurzzeitstatistik im Menü gelöscht", "Delete" & ChrW(160) & "shorttime-statistics in menü"},
                                            {"22", "", "4", "Kurzzeitstatistik im Menü gelöscht", "Delete" & ChrW(160) & "shorttime-statistics in menü"},
                                            {"22", "", "5", "Kurzzeitstatistik über Onlinemodul gelöscht", "Delete" & ChrW(160) & "shorttime-statistics over onlinemodul"},
                                            {"32", "", "", "Drucküberwachungszeitpunkt", "pressure monitoring time"},
                                            {"33", "", "", "Taste Klemmt", "button jam"},
                                            {"34", "", "", "R-Taste als Servicetaste betätigt", "R-button as service button"},
                                            {"35", "", "", "Brühposition nicht erreicht", "Brewer position doesn't reach"},
                                            {"36", "", "", "Bruehposition Maximalwert bei Referenzfahrt", "Brewer position max. value while referenzdrive"},
                                            {"37", "", "", "Anpressen", "Anpressen"},
                                            {"38", "", "", "Anlernen des Bruehers mit 150-M", "Train of the Bruehers with 150-M"},
                                            {"39", "", "", "Ventilindex (x1) mit einem Wasserlaufzeitwert von (x2) ml pro 10s", "ventilindex (x1) with a water running time (x2) ml about 10s"},
                                            {"40", "", "", "Kalibrierindex (x1) mit einem Mengenwert von (x2)", "calibration index (x1) with a value (x2)"},
                                            {"41", "", "", "Brühzeit der letzten Abgabe (x5)s", "Brewing time of the last delivery (x5)s"},
                                            {"42", "", "", "Dampfboiler aufheizen", "Vabor boiler heating"},
                                            {"43", "", "", "Reset des HMI", "Reset of HMI"},
                                            {"44", "", "", "Alle Fehler löschen durch HMI", "Delete all errors over HMI"},
                                            {"45", "", "", "Reinigungsunterbrechung", "Rinse breaking"},
                                            {"46", "", "", "Heizungszustand", "Heating state"},
                                            {"47", "", "", "Verzögerung beim Instantventil", "Delay in the instant valve"},
                                            {"48", "", "", "Nachfüllen Dampfboiler - (x1) ml in (x5)s", "Refilling steam boiler - (x1) ml in (x5)s"},
                                            {"49", "", "0", "Während Verkauf abgeschaltet", "While selling switched of"},
                                            {"52", "", "", "MyWallet Diagnose", "MyWallet diagnosis"},
                                            {"500", "", "", "PC wurde gestartet", "PC started"},
                                            {"501", "1", "", "Wahl (x2) wurde betätigt", "Key (x2) are pressed"},
                                            {"501", "2", "", "Zuwahl (x2) wurde betätigt", "Key (x2) are pressed"},
                                            {"502", "", "1", "Zubereiten-Taste in Ebene2", "Zubereiten-Key in Ebene2"},
                                            {"502", "", "2", "Zurück-Taste in Ebene2", "Back-Key in Ebene2"},
                                            {"502", "", "3", "Milchansaugen betätigt", "Milchansaugen pressed"},
                                            {"502", "", "4", "Milchschaum betätigt", "Milchschaum pressed"},
                                            {"502", "", "5", "Info betätigt", "Info pressed"},
                                            {"502", "", "6", "Bildschirmreinigung ausgeführt", "Monitor cleaning done"},
                                            {"502", "", "7", "Einzelne Fehlermeldung gelöscht", "Single message deleted"},
                                            {"502", "", "8", "Alle Fehlermeldungen gelöscht", "All messages deleted"},
                                            {"502", "", "9", "Menü betreten", "Menü"},
                                            {"502", "", "10", "Inhaltsstoffe betreten", "Inhaltsstoffe"},
                                            {"502", "", "11", "Warnungen betreten", "Warnungen"},
                                            {"503", "", "1", "Menü - Preise/Zuordnung", "Menü - Preise/Zuordnung"},
                                            {"503", "", "2", "Menü - Dosierung", "Menü - Dosierung"},
                                            {"503", "", "3", "Menü - Kalibrieren", "Menü - Kalibrieren"},
                                            {"503", "", "4", "Menü - Tassenanpassung", "Menü - Tassenanpassung"},
                                            {"503", "", "5", "Menü - Probeverkauf", "Menü - Probeverkauf"},
                                            {"503", "", "6", "Menü - Gesamtstatistik", "Menü - Gesamtstatistik"},
                                            {"503", "", "7", "Menü - Installation", "Menü - Installation"},
                                            {"503", "", "8", "Menü - Servicebetrieb", "Menü - Servicebetrieb"},
                                            {"503", "", "9", "Menü - Uhr/Sperren", "Menü - Uhr/Sperren"},
                                            {"503", "", "10", "Menü - Info", "Menü - Info"},
                                            {"503", "", "11", "Menü - Hmi-Einstellungen", "Menü - Hmi-Einstellungen"},
                                            {"503", "", "12", "Menü - Konfiguration lesen", "Menü - Konfiguration lesen"},
                                            {"503", "", "13", "Menü - Konfiguration sichern", "Menü - Konfiguration sichern"},
                                            {"503", "", "14", "Menü - Konfiguration schreiben", "Menü - Konfiguration schreiben"},
                                            {"503", "", "15", "Menü - Statistik/Journal sichern", "Menü - Statistik/Journal sichern"},
                                            {"503", "", "16", "Menü - Cashless sichern", "Menü - Cashless sichern"},
                                            {"503", "", "17", "Menü - Hmi-Daten sichern", "Menü - Hmi-Daten sichern"},
                                            {"503", "", "18", "Menü - Upload vmc", "Menü - Upload vmc"},
                                            {"503", "", "19", "Menü - Upload hmi", "Menü - Upload hmi"},
                                            {"504", "", "1", "Kurzmenü - Alles zurücksetzen", "Kurzmenü - Preise/Zuordnung"},
                                            {"504", "", "2", "Kurzmenü - Sleepmodus", "Kurzmenü - Sleepmodus"},
                                            {"504", "", "3", "Kurzmenü - Satzbehälter entleert", "Kurzmenü - Satzbehälter entleert"},
                                            {"504", "", "4", "Kurzmenü - Milchansaugen", "Kurzmenü - Milchansaugen"},
                                            {"504", "", "5", "Kurzmenü - Füllmenge Milch", "Kurzmenü - Füllmenge Milch"},
                                            {"504", "", "6", "Kurzmenü - Reinigung", "Kurzmenü - Reinigung"},
                                            {"504", "", "7", "Kurzmenü - PCNeustart", "Kurzmenü - PCNeustart"},
                                            {"505", "", "", "CRC-Dosierung: (x2)", "CRC-Dosierung: (x2)"},
                                            {"506", "0", "1", "Konfiguration zur vmc senden - manuell", "Konfiguration zur vmc senden - manuell"},
                                            {"506", "1", "1", "Konfiguration zur vmc senden - online", "Konfiguration zur vmc senden - online"},
                                            {"506", "0", "2", "Upload vmc - manuell", "Upload vmc - manuell"},
                                            {"506", "1", "2", "Upload vmc - online", "Upload vmc - online"},
                                            {"506", "0", "3", "Upload hmi - manuell", "Upload hmi - manuell"},
                                            {"506", "1", "3", "Upload hmi - online", "Upload hmi - online"}
                                                                               }

    ''' <summary>
    ''' Stores the language choice that all four lookups read when they pick between the German
    ''' column (index 3) and the English column (index 4). It should run before the first lookup
    ''' whose language matters, and the stored code holds until the next call.
    ''' </summary>
    Public Sub SetCountryCode(ByVal newcountryCode As Integer)
        ' The lookups test only for equality with COUNTRY_GER, so COUNTRY_ENG and any other value
        ' both give English text.
        Countrycode = newcountryCode

        Dim ci As System.Globalization.CultureInfo
        If Countrycode = mycountrycode.COUNTRY_GER Then
            ci = System.Globalization.CultureInfo.CreateSpecificCulture("de")
        ElseIf Countrycode = mycountrycode.COUNTRY_ENG Then
            ci = System.Globalization.CultureInfo.CreateSpecificCulture("en")
        Else
            ci = System.Globalization.CultureInfo.CreateSpecificCulture("de")
        End If
    End Sub

    ''' <summary>
    ''' Resolves general machine events from AllgemeinDebugCodes and passes any id without a fitting
    ''' row to DebugOnline. After the shared placeholder steps it adds three id-specific treatments:
    ''' the battery voltage for ids 1 and 2, the age-check bits for 18, and the MDB device flags for
    ''' the blank-keyed row of 19. Wert1 and Wert2 arrive as text and are parsed only where a
    ''' placeholder or branch needs a number, so a non-numeric value fails only on those paths. For
    ''' example, id 13 with Wert1 "4" and Wert2 "250" gives "Anwahltaste 5 wurde betätigt -
    ''' Guthaben: 2.5 Euro" in German.
    ''' </summary>
    Public Function DebugAllgemein(ByVal Wert1 As String, ByVal KennNummer As String, ByVal Wert2 As String) As String
        ' Any exception, such as a non-numeric Wert1 for id 1 or an empty Wert2 for id 18, jumps
        ' to the Catch before the DebugOnline fallback below is reached. The fallback is then
        ' skipped and an empty string comes back.
        Try
            ' Stays empty until a row fits. An empty value after the loop is the signal for the
            ' fallback, and every row text in this table is non-empty, so a match ends the empty
            ' state.
            Dim returnCode As String = String.Empty
            Dim anzahl As Integer
            Dim newstring As String
            Dim code As Integer
            ' Length of a two-dimensional array counts all cells, so dividing by the five columns
            ' gives the row count; the 28 rows of OnlineDebugCodes, for example, hold 140 cells.
            ' The / operator divides as Double and the result is converted back to Integer, which
            ' is exact because every row has five cells.
            anzahl = AllgemeinDebugCodes.Length / 5

            ' Rows are visited from top to bottom, and the Exit For after a match means the first
            ' fitting row decides. Rows of other ids cost only the id comparison.
            For i As Integer = 0 To anzahl - 1
                ' Both sides are trimmed, so " 18" still finds the rows of 18. String.Compare is
                ' case- and culture-sensitive, which makes no difference for ids made of digits. A
                ' Nothing KennNummer throws on Trim and ends in the Catch.
                If String.Compare(KennNummer.Trim(), AllgemeinDebugCodes(i, 0).Trim()) = 0 Then
                    ' VB gives And a higher precedence than Or, so this reads (Wert1 equals key 1)
                    ' Or (Wert2 equals key 2) Or (both keys blank). Or does not short-circuit, but
                    ' each part is a plain comparison. One fitting key is enough. An empty value
                    ' equals a blank key, and VB's = treats Nothing like "", so an empty Wert1
                    ' takes the first row of the id whose Wert1 key is blank. For id 14 with Wert1
                    ' "1" and Wert2 "7", the 14/0 row fails all three tests and the 14/1 row
                    ' matches on Wert1.
                    If Wert1 = AllgemeinDebugCodes(i, 1) Or Wert2 = AllgemeinDebugCodes(i, 2) Or AllgemeinDebugCodes(i, 1) = String.Empty And AllgemeinDebugCodes(i, 2) = String.Empty Then
                        ' The language is read again on every match, so a SetCountryCode call
                        ' between two lookups changes the language of the next one.
                        If CountryCode = mycountrycode.COUNTRY_GER Then
                            returnCode = AllgemeinDebugCodes(i, 3)
                        Else
                            returnCode = AllgemeinDebugCodes(i, 4)
                        End If
                        ' The placeholder steps run in a fixed order on the chosen text. Each
                        ' IndexOf test guards its Replace, which changes every occurrence. (x1)
                        ' and (x2) insert Wert1 and Wert2 as given, without parsing them.
                        If returnCode.IndexOf("(x1)") <> -1 Then
                            returnCode = returnCode.Replace("(x1)", Wert1)
                        End If
                        ' In this table (x2) appears in the counter rows of ids 19, 20 and 21. Id
                        ' 20 with Wert1 "3" and Wert2 "17" passes the 20/1 and 20/2 rows and gives
                        ' "Banknotenleser - Anzahl Scheine zum Stacker = 17".
                        If returnCode.IndexOf("(x2)") <> -1 Then
                            returnCode = returnCode.Replace("(x2)", Wert2)
                        End If
                        ' Shows a zero-based key number as one-based: Wert1 "4" becomes "5".
                        ' Convert.ToInt16 needs Wert1 to be a whole number from -32768 to 32767;
                        ' otherwise the exception ends the lookup in the Catch. The sum is widened
                        ' to Integer, so 32767 still gives 32768.
                        If returnCode.IndexOf("(x3)") <> -1 Then
                            returnCode = returnCode.Replace("(x3)", Convert.ToString(Convert.ToInt16(Wert1) + 1))
                        End If
                        ' Scales Wert2 by 1/100, so 250 becomes 2.5. The Double is turned into
                        ' text with the current culture's decimal separator, giving 2.5 or 2,5,
                        ' and CDbl also parses by the current culture. A non-numeric Wert2 throws
                        ' only when the text holds this placeholder.
                        If returnCode.IndexOf("(x4)") <> -1 Then
                            returnCode = returnCode.Replace("(x4)", CDbl(Wert2) / 100)
                        End If
                        ' Scales Wert2 by 1/10, so 125 becomes 12.5, with the same
                        ' culture-dependent separator as (x4).
                        If returnCode.IndexOf("(x5)") <> -1 Then
                            returnCode = returnCode.Replace("(x5)", CDbl(Wert2) / 10)
                        End If
                        ' Ids 1 and 2 are the switch-off and switch-on rows whose texts hold (spg)
                        ' in both languages. Wert1 is read as the battery reading and must parse
                        ' as a number here, or the lookup ends in the Catch.
                        If KennNummer = "1" Or KennNummer = "2" Then
                            ' A reading above 100 is shown as a voltage. A reading of 100 or less
                            ' drops the voltage part of the text altogether.
                            If CDbl(Wert1) > 100 Then
                                ' Wert1 is scaled by 27/1000 and rounded to two decimals. A
                                ' reading of 480 gives 480 × 27 / 1000 = 12.96, and the German
                                ' text becomes "Automat schaltet ab - Akkuspg: 12.96 Volt", with
                                ' the separator following the current culture.
                                returnCode = returnCode.Replace("(spg)", Convert.ToString(Math.Round(CDbl(Wert1) * 27 / 1000, 2)))
                            Else
                                ' Keeps the text up to one character before the first hyphen,
                                ' which removes " - " and everything after it. In "Automat
                                ' schaltet ab - …" the hyphen is at index 20, so Substring(0, 19)
                                ' leaves "Automat schaltet ab"; in the English text the hyphen is
                                ' at index 21, leaving "Machine switched off". Both language texts
                                ' of ids 1 and 2 contain a hyphen, so IndexOf finds one here.
                                returnCode = returnCode.Substring(0, (returnCode.IndexOf("-") - 1))
                            End If
                        ElseIf KennNummer = ("18") Then
                            ' Wert2 holds the age-check state as a bit field. ToInt32 throws on an
                            ' empty or non-numeric Wert2, ending in the Catch. The id 18 row that
                            ' was chosen sets only the base text; the appended text comes from
                            ' these bits.
                            code = Convert.ToInt32(Wert2)
                            ' Values below 256 carry only the low byte, so no high bit is read.
                            ' The test uses CDbl, but it gives the same result as comparing the
                            ' Integer code.
                            If CDbl(Wert2) < 256 Then 'nur eine Indexangabe
                                ' All four of bits 2, 4, 8 and 16 must be set to add the
                                ' strJugendschutz1 text; bit 1 is ignored. 31 (binary 11111), 62
                                ' and 63 all pass, while 15 lacks bit 16 and gets
                                ' strJugendschutz2.
                                If (code And 2) <> 0 AndAlso (code And 4) <> 0 AndAlso (code And 8) <> 0 AndAlso (code And 16) <> 0 Then
                                    returnCode = returnCode & " " & MyResourcetext("strJugendschutz1")
                                Else
                                    ' Any value under 256 that lacks one of the four bits ends
                                    ' here, for example 15 or 0.
                                    returnCode = returnCode & " " & MyResourcetext("strJugendschutz2")
                                End If
                            Else
                                ' The same four-bit test as below 256. Only when it passes is one
                                ' of the high bits named in parentheses.
                                If (code And 2) <> 0 AndAlso (code And 4) <> 0 AndAlso (code And 8) <> 0 AndAlso (code And 16) <> 0 Then
                                    returnCode = returnCode & " " & MyResourcetext("strJugendschutz1")
                                    ' The high bits are tested from 4096 upward, and only the
                                    ' first one set is named. For example, 4126 = 4096 + 30, and
                                    ' 30 = 2 + 4 + 8 + 16, so the text gets strJugendschutz1
                                    ' followed by strJugendschutz3 in parentheses; 8192 + 30 would
                                    ' give strJugendschutz4 instead.
                                    If (code And 4096) <> 0 Then
                                        returnCode = returnCode & " (" & MyResourcetext("strJugendschutz3") & ")"
                                    ElseIf (code And 8192) <> 0 Then
                                        returnCode = returnCode & " (" & MyResourcetext("strJugendschutz4") & ")"
                                    ElseIf (code And 16384) <> 0 Then
                                        returnCode = returnCode & " (" & MyResourcetext("strJugendschutz5") & ")"
                                    ElseIf (code And 32768) <> 0 Then
                                        returnCode = returnCode & " (" & MyResourcetext("strJugendschutz6") & ")"
                                    Else
                                        ' Reached when the value is 256 or more, the four low bits
                                        ' pass and none of bits 4096 to 32768 is set, for example
                                        ' 286 = 256 + 30.
                                        returnCode = returnCode & " (" & MyResourcetext("strJugendschutz7") & ")"
                                    End If
                                Else
                                    ' A value of 256 or more that fails the four-bit test gets the
                                    ' same text as a small failing value, with no parenthesis.
                                    returnCode = returnCode & " " & MyResourcetext("strJugendschutz2")
                                End If
                            End If
                        ElseIf KennNummer = ("19") Then
                            ' Only the blank-keyed id 19 row holds (MDB). The keyed rows 1, 2, 100
                            ' and 101 keep their own text and skip this decoding.
                            If returnCode.IndexOf("(MDB)") <> -1 Then
                                ' The bounds are compared as strings, not as numbers. For
                                ' three-digit values this admits 102 to 115, and 100 and 101 are
                                ' taken earlier by their own rows.
                                If Wert1 > "101" And Wert1 < "116" Then
                                    ' Takes the last two digits of a three-digit value, so "113"
                                    ' gives "13", which is read as four flags with weights 8, 4, 2
                                    ' and 1. A shorter Wert1 such as "11" also passes the string
                                    ' bounds, but it is too short for Substring(1, 2) and ends in
                                    ' the Catch.
                                    newstring = Wert1.Trim().Substring(1, 2)
                                    ' The matched "(MDB)" text is dropped, so the result holds
                                    ' only the four device parts built below.
                                    returnCode = String.Empty
                                    ' Each step subtracts a weight when the remainder reaches it,
                                    ' which tests the flags from high to low. With 13, 13 ≥ 8 adds
                                    ' "OLM - MDB ok; " and leaves 5. The subtraction assigns a
                                    ' Double to the String variable, so newstring holds "5" for
                                    ' the next CDbl.
                                    If CDbl(newstring) >= 8 Then
                                        newstring = CDbl(newstring) - 8
                                        returnCode = returnCode & "OLM - MDB ok; "
                                    Else
                                        returnCode = returnCode & "OLM - MDB nicht ok; "
                                    End If
                                    ' Continuing the trace, 5 ≥ 4 adds "BNL - MDB ok; " and leaves
                                    ' 1.
                                    If CDbl(newstring) >= 4 Then
                                        newstring = CDbl(newstring) - 4
                                        returnCode = returnCode & "BNL - MDB ok; "
                                    Else
                                        returnCode = returnCode & "BNL - MDB nicht ok; "
                                    End If
                                    ' Continuing the trace, 1 is below 2, so "GK - MDB nicht ok; "
                                    ' is added and the remainder stays 1.
                                    If CDbl(newstring) >= 2 Then
                                        newstring = CDbl(newstring) - 2
                                        returnCode = returnCode & "GK - MDB ok; "
                                    Else
                                        returnCode = returnCode & "GK - MDB nicht ok; "
                                    End If
                                    ' The remainder is at most 1 here, so equality tests the last
                                    ' flag, and 1 adds "MSG - MDB ok; ". The full result for "113"
                                    ' is "OLM - MDB ok; BNL - MDB ok; GK - MDB nicht ok; MSG - MDB
                                    ' ok; " in either language, because these parts are fixed
                                    ' text.
                                    If CDbl(newstring) = 1 Then
                                        newstring = CDbl(newstring) - 1
                                        returnCode = returnCode & "MSG - MDB ok; "
                                    Else
                                        returnCode = returnCode & "MSG - MDB nicht ok; "
                                    End If
                                End If
                            End If
                        End If
                        ' Stops at the first fitting row, so a later row of the same id cannot
                        ' overwrite its text.
                        Exit For
                    End If
                End If
            Next
            ' An id with no fitting row, such as 1000 to 1009, is looked up in DebugOnline. A
            ' non-empty result from this table is returned as it is.
            If returnCode = String.Empty Then
                returnCode = DebugOnline(Wert1, KennNummer, Wert2)
            End If
            Return returnCode
        Catch ex As Exception
            ' Passes the exception to WriteErrorLog with False and returns an empty string. That
            ' is the same value as for an unmatched id, so a caller cannot tell a failure from a
            ' missing row.
            WriteErrorLog(ex, False)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Resolves events from HGDebugCodes with the same row test and placeholder steps as
    ''' DebugAllgemein, but with no id-specific decoding. It falls back to DebugOnline for an id
    ''' without a fitting row. For example, id 41 with Wert2 "125" gives "Brühzeit der letzten
    ''' Abgabe 12.5s", because the single id 41 row has both keys blank and (x5) divides by 10.
    ''' </summary>
    Public Function DebugHG(ByVal Wert1 As String, ByVal KennNummer As String, ByVal Wert2 As String) As String
        Try
            Dim returnCode As String = String.Empty
            Dim anzahl As Integer
            ' The row count is all cells divided by the five columns, as in DebugAllgemein.
            anzahl = HGDebugCodes.Length / 5

            For i As Integer = 0 To anzahl - 1
                ' The id comparison is trimmed and the first fitting row of the id wins.
                If String.Compare(KennNummer.Trim(), HGDebugCodes(i, 0).Trim()) = 0 Then
                    ' Either key may fit on its own. An empty Wert1 selects the first row of the
                    ' id whose Wert1 key is blank, and an empty Wert2 selects the first row whose
                    ' Wert2 key is blank.
                    If Wert1 = HGDebugCodes(i, 1) Or Wert2 = HGDebugCodes(i, 2) Or HGDebugCodes(i, 1) = String.Empty And HGDebugCodes(i, 2) = String.Empty Then
                        If CountryCode = mycountrycode.COUNTRY_GER Then
                            returnCode = HGDebugCodes(i, 3)
                        Else
                            returnCode = HGDebugCodes(i, 4)
                        End If
                        ' (x1) takes Wert1 as given. Id 39 with Wert1 "3" and Wert2 "250" reads
                        ' "Ventilindex 3 mit einem Wasserlaufzeitwert von 250 ml pro 10s".
                        If returnCode.IndexOf("(x1)") <> -1 Then
                            returnCode = returnCode.Replace("(x1)", Wert1)
                        End If
                        If returnCode.IndexOf("(x2)") <> -1 Then
                            returnCode = returnCode.Replace("(x2)", Wert2)
                        End If
                        If returnCode.IndexOf("(x3)") <> -1 Then
                            ' Id 13 is the only row here with (x3), so Wert1 "0" shows as key 1.
                            returnCode = returnCode.Replace("(x3)", Convert.ToString(Convert.ToInt16(Wert1) + 1))
                        End If
                        If returnCode.IndexOf("(x4)") <> -1 Then
                            ' Id 13 also holds (x4): Wert2 "120" shows as a credit of 1.2.
                            returnCode = returnCode.Replace("(x4)", CDbl(Wert2) / 100)
                        End If
                        ' Ids 41 and 48 hold (x5). Id 48 with Wert1 "150" and Wert2 "125" gives
                        ' "Nachfüllen Dampfboiler - 150 ml in 12.5s", with the separator following
                        ' the current culture.
                        If returnCode.IndexOf("(x5)") <> -1 Then
                            returnCode = returnCode.Replace("(x5)", CDbl(Wert2) / 10)
                        End If
                        Exit For
                    End If
                End If
            Next
            ' HGDebugCodes has no id from 1000 up, so ids 1000 to 1009 are resolved here by
            ' DebugOnline, and an id unknown to both tables returns empty.
            If returnCode = String.Empty Then
                returnCode = DebugOnline(Wert1, KennNummer, Wert2)
            End If
            Return returnCode
        Catch ex As Exception
            ' The same logging and empty result as in DebugAllgemein's Catch; the fallback is
            ' skipped.
            WriteErrorLog(ex, False)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Looks up online-module events, ids 1000 to 1009, and decodes the command bits of 1000 and
    ''' 1001 and the key bits of 1003. It is called directly and as the fallback of DebugAllgemein
    ''' and DebugHG. There is no further fallback, so an unknown id returns an empty string.
    ''' </summary>
    Public Function DebugOnline(ByVal Wert1 As String, ByVal KennNummer As String, ByVal Wert2 As String) As String
        Try
            Dim returnCode As String = String.Empty
            Dim anzahl As Integer
            Dim newstring As String
            Dim value As Integer
            Dim higherbytes As String
            Dim lastbytes As String
            ' 28 rows × 5 cells = 140, so anzahl is 28.
            anzahl = OnlineDebugCodes.Length / 5
            For i As Integer = 0 To anzahl - 1
                If String.Compare(KennNummer.Trim(), OnlineDebugCodes(i, 0).Trim()) = 0 Then
                    ' Every row here has a blank Wert1 key, so an empty Wert1 picks the first row
                    ' of the id. With a non-empty Wert1, only an equal Wert2 or a blank-keyed row
                    ' can fit. For 1000, Wert2 "1" matches the second row, and Wert2 "300" falls
                    ' through to the blank row that holds (befehle).
                    If Wert1 = OnlineDebugCodes(i, 1) Or Wert2 = OnlineDebugCodes(i, 2) Or OnlineDebugCodes(i, 1) = String.Empty And OnlineDebugCodes(i, 2) = String.Empty Then
                        If CountryCode = mycountrycode.COUNTRY_GER Then
                            returnCode = OnlineDebugCodes(i, 3)
                        Else
                            returnCode = OnlineDebugCodes(i, 4)
                        End If
                        If returnCode.IndexOf("(x1)") <> -1 Then
                            returnCode = returnCode.Replace("(x1)", Wert1)
                        End If
                        ' The 1006 row takes Wert2 as given: Wert2 "45" reads "Letzte An-Zeit vom
                        ' OLM: 45 sek." in German.
                        If returnCode.IndexOf("(x2)") <> -1 Then
                            returnCode = returnCode.Replace("(x2)", Wert2)
                        End If
                        If returnCode.IndexOf("(x3)") <> -1 Then
                            returnCode = returnCode.Replace("(x3)", Convert.ToString(Convert.ToInt16(Wert1) + 1))
                        End If
                        If returnCode.IndexOf("(x4)") <> -1 Then
                            returnCode = returnCode.Replace("(x4)", CDbl(Wert2) / 100)
                        End If
                        If returnCode.IndexOf("(x5)") <> -1 Then
                            returnCode = returnCode.Replace("(x5)", CDbl(Wert2) / 10)
                        End If
                        ' "(befehle)" appears only in the rows for 1000 and 1001 with both columns
                        ' blank. This rewriting therefore changes text only when Wert2 matched
                        ' none of the rows for 0, 1 and 2. If the high byte is neither 01 nor 02,
                        ' or under 02 the low byte is not 00 to 03, the placeholder stays in the
                        ' text as written.
                        If KennNummer = "1000" Or KennNummer = "1001" Then
                            ' Wert2 is parsed as an Integer and written as hexadecimal digits
                            ' without leading zeros, so 261 becomes "105". FormatString receives
                            ' the digits with a width of 4 before they are split. This conversion
                            ' runs for every matched row of 1000 and 1001, so an empty or
                            ' non-numeric Wert2 ends in the Catch.
                            newstring = Hex(Convert.ToInt32(Wert2))
                            newstring = FormatString(newstring, 4)
                            ' The first two characters are taken as the high byte and the rest as
                            ' the low byte. Both are compared as text against "01", "02" and "00"
                            ' to "03".
                            higherbytes = newstring.Substring(0, 2)
                            lastbytes = newstring.Substring(2)

                            ' In this branch the low byte is recomputed arithmetically as Wert2
                            ' minus 256 rather than parsed from lastbytes, so 261 gives a value of
                            ' 5.
                            If higherbytes = "01" Then
                                value = Convert.ToInt32(Wert2) - 256
                                newstring = String.Empty
                                ' With no command bits the placeholder is replaced by the fixed
                                ' German words Keine Befehle in either language. The later Replace
                                ' then finds no placeholder left.
                                If value = 0 Then
                                    returnCode = returnCode.Replace("(befehle)", "Keine Befehle")
                                End If
                                ' The bits are tested from 128 down to 1 and each hit is put in
                                ' front, so the final list reads in rising bit order: gd, gk, gc,
                                ' er, pb, pd, dc, cb. For a value of 5, bit 4 adds "gc," first and
                                ' bit 1 then gives "gd,gc,".
                                If (value And 128) <> 0 Then
                                    newstring = "cb," & newstring
                                End If
                                If (value And 64) <> 0 Then
                                    newstring = "dc," & newstring
                                End If
                                If (value And 32) <> 0 Then
                                    newstring = "pd," & newstring
                                End If
                                If (value And 16) <> 0 Then
                                    newstring = "pb," & newstring
                                End If
                                If (value And 8) <> 0 Then
                                    newstring = "er," & newstring
                                End If
                                If (value And 4) <> 0 Then
                                    newstring = "gc," & newstring
                                End If
                                If (value And 2) <> 0 Then
                                    newstring = "gk," & newstring
                                End If
                                If (value And 1) <> 0 Then
                                    newstring = "gd," & newstring
                                End If
                                ' Trim removes the trailing comma, turning "gd,gc," into "gd,gc".
                                ' For a value of 0 the empty string stays empty.
                                newstring = newstring.Trim(","c)
                                returnCode = returnCode.Replace("(befehle)", newstring)
                            ElseIf higherbytes = "02" Then
                                ' A high byte of 02 selects one of four MyResourcetext texts by
                                ' the low byte, compared as two hex characters.
                                If lastbytes = "00" Then
                                    returnCode = returnCode.Replace("(befehle)", MyResourcetext("strSteuerungsupload"))
                                ElseIf lastbytes = "01" Then
                                    returnCode = returnCode.Replace("(befehle)", MyResourcetext("strOlmupload"))
                                ElseIf lastbytes = "02" Then
                                    returnCode = returnCode.Replace("(befehle)", MyResourcetext("strDruckerupload"))
                                ElseIf lastbytes = "03" Then
                                    returnCode = returnCode.Replace("(befehle)", MyResourcetext("strBitmapupload"))
                                End If
                            End If
                        ElseIf KennNummer = "1003" Then
                            ' Each of bits 1 to 4096 of Wert2 appends one letter and a hyphen, in
                            ' rising bit order. Wert2 13 = 1 + 4 + 8 gives "E-T-C-". Bits 4 and 16
                            ' both add T, so T can appear twice, and bits above 4096 are not read.
                            newstring = String.Empty
                            ' Wert2 is parsed afresh for each bit, so an empty or non-numeric
                            ' value throws at this first test.
                            If (Convert.ToInt32(Wert2) And 1) <> 0 Then
                                newstring = newstring & "E-"
                            End If
                            If (Convert.ToInt32(Wert2) And 2) <> 0 Then
                                newstring = newstring & "L-"
                            End If
                            If (Convert.ToInt32(Wert2) And 4) <> 0 Then
                                newstring = newstring & "T-"
                            End If
                            If (Convert.ToInt32(Wert2) And 8) <> 0 Then
                                newstring = newstring & "C-"
                            End If
                            If (Convert.ToInt32(Wert2) And 16) <> 0 Then
                                newstring = newstring & "T-"
                            End If
                            If (Convert.ToInt32(Wert2) And 32) <> 0 Then
                                newstring = newstring & "S-"
                            End If
                            If (Convert.ToInt32(Wert2) And 64) <> 0 Then
                                newstring = newstring & "A-"
                            End If
                            If (Convert.ToInt32(Wert2) And 128) <> 0 Then
                                newstring = newstring & "H-"
                            End If
                            If (Convert.ToInt32(Wert2) And 256) <> 0 Then
                                newstring = newstring & "P-"
                            End If
                            If (Convert.ToInt32(Wert2) And 512) <> 0 Then
                                newstring = newstring & "F-"
                            End If
                            If (Convert.ToInt32(Wert2) And 1024) <> 0 Then
                                newstring = newstring & "U-"
                            End If
                            If (Convert.ToInt32(Wert2) And 2048) <> 0 Then
                                newstring = newstring & "G-"
                            End If
                            If (Convert.ToInt32(Wert2) And 4096) <> 0 Then
                                newstring = newstring & "K-"
                            End If
                            ' Drops the hyphen after the last letter. If Wert2 has none of the
                            ' bits 1 to 4096 set, for example 0, the string is empty and is left
                            ' as it is, so the placeholder is replaced by nothing.
                            If newstring.Length > 0 Then newstring = newstring.Remove(newstring.Length - 1, 1)
                            ' Only the German 1003 text contains (Taste). With English selected,
                            ' this Replace leaves "OLM menu - area " unchanged.
                            returnCode = returnCode.Replace("(Taste)", newstring)
                        ElseIf KennNummer = "1006" Then
                            returnCode = returnCode.Replace("(Zeit)", Wert2)
                        End If
                        Exit For
                    End If
                End If
            Next
            Return returnCode
        Catch ex As Exception
            ' Logs through WriteErrorLog and returns an empty string. When reached through the
            ' fallback, that empty string is what DebugAllgemein or DebugHG return, because they
            ' pass the value on unchanged.
            WriteErrorLog(ex, False)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Resolves events from PLDebugCodes and has no fallback, so an id or key with no row gives an
    ''' empty string. When a row of the right id does not fit, it moves on with Continue For, and it
    ''' runs the id decoding only after a fit. It decodes command bits for 1000 and key bits for
    ''' 1003 but not for 1001, whose rows are result codes keyed by Wert2.
    ''' </summary>
    Public Function DebugPL(ByVal Wert1 As String, ByVal KennNummer As String, ByVal Wert2 As String) As String
        Try
            Dim returnCode As String = String.Empty
            Dim anzahl As Integer
            Dim newstring As String
            Dim value As Integer
            Dim higherbytes As String
            Dim lastbytes As String
            ' The row count is all cells divided by the five columns.
            anzahl = PLDebugCodes.Length / 5

            For i As Integer = 0 To anzahl - 1
                ' Rows of other ids skip this If and go straight to Next.
                If String.Compare(KennNummer.Trim(), PLDebugCodes(i, 0).Trim()) = 0 Then
                    ' Every row has a blank Wert1 key, so an empty Wert1 takes the first row of
                    ' the id. Otherwise Wert2 must equal the key, or the row must be blank-keyed.
                    ' For 1001 with a non-empty Wert1, Wert2 "26" gives "Nummer unbekannt (1a)" in
                    ' German, while Wert2 "27000" matches no row and gives an empty string.
                    If Wert1 = PLDebugCodes(i, 1) Or Wert2 = PLDebugCodes(i, 2) Or PLDebugCodes(i, 1) = String.Empty And PLDebugCodes(i, 2) = String.Empty Then
                        If CountryCode = mycountrycode.COUNTRY_GER Then
                            returnCode = PLDebugCodes(i, 3)
                        Else
                            returnCode = PLDebugCodes(i, 4)
                        End If
                        If returnCode.IndexOf("(x1)") <> -1 Then
                            returnCode = returnCode.Replace("(x1)", Wert1)
                        End If
                        If returnCode.IndexOf("(x2)") <> -1 Then
                            returnCode = returnCode.Replace("(x2)", Wert2)
                        End If
                        If returnCode.IndexOf("(x3)") <> -1 Then
                            returnCode = returnCode.Replace("(x3)", Convert.ToString(Convert.ToInt16(Wert1) + 1))
                        End If
                        If returnCode.IndexOf("(x4)") <> -1 Then
                            returnCode = returnCode.Replace("(x4)", CDbl(Wert2) / 100)
                        End If
                        If returnCode.IndexOf("(x5)") <> -1 Then
                            returnCode = returnCode.Replace("(x5)", CDbl(Wert2) / 10)
                        End If
                    Else
                        ' A row of this id whose key does not match is passed over, so the
                        ' later rows of the id are still compared.
                        Continue For
                    End If
                    ' Only the 1000 rows are rewritten here, with the same byte split as in
                    ' DebugOnline. The conversion runs for every matched 1000 row, so an empty or
                    ' non-numeric Wert2 throws even when the row text has no (befehle).
                    If KennNummer = "1000" Then
                        ' Hex drops leading zeros, so 258 becomes "102", which FormatString then
                        ' receives with a width of 4.
                        newstring = Hex(Convert.ToInt32(Wert2))
                        newstring = FormatString(newstring, 4)
                        higherbytes = newstring.Substring(0, 2)
                        lastbytes = newstring.Substring(2)

                        ' The low byte is recomputed as Wert2 minus 256, so 258 gives 2, which
                        ' sets only the gk flag.
                        If higherbytes = "01" Then
                            value = Convert.ToInt32(Wert2) - 256
                            newstring = String.Empty
                            ' The no-command text comes from the strkeineBefehle text of
                            ' MyResourcetext, not the fixed German phrase that DebugOnline uses.
                            If value = 0 Then
                                returnCode = returnCode.Replace("(befehle)", MyResourcetext("strkeineBefehle"))
                            End If
                            ' The bits are tested from 128 down and each hit is prepended, so the
                            ' list reads gd, gk, gc, er, pb, pd, dc, cb. A value of 2 yields
                            ' "gk,", which becomes "gk" after the trim.
                            If (value And 128) <> 0 Then
                                newstring = "cb," & newstring
                            End If
                            If (value And 64) <> 0 Then
                                newstring = "dc," & newstring
                            End If
                            If (value And 32) <> 0 Then
                                newstring = "pd," & newstring
                            End If
                            If (value And 16) <> 0 Then
                                newstring = "pb," & newstring
                            End If
                            If (value And 8) <> 0 Then
                                newstring = "er," & newstring
                            End If
                            If (value And 4) <> 0 Then
                                newstring = "gc," & newstring
                            End If
                            If (value And 2) <> 0 Then
                                newstring = "gk," & newstring
                            End If
                            If (value And 1) <> 0 Then
                                newstring = "gd," & newstring
                            End If
                            ' Trim removes commas at both ends; only a trailing one can occur,
                            ' because each name is written with a comma after it.
                            newstring = newstring.Trim(","c)
                            returnCode = returnCode.Replace("(befehle)", newstring)
                        ElseIf higherbytes = "02" Then
                            ' Under high byte 02, a low byte of 00 to 03 chooses one of four
                            ' upload texts. Any other low byte keeps the placeholder.
                            If lastbytes = "00" Then
                                returnCode = returnCode.Replace("(befehle)", MyResourcetext("strSteuerungsupload"))
                            ElseIf lastbytes = "01" Then
                                returnCode = returnCode.Replace("(befehle)", MyResourcetext("strOlmupload"))
                            ElseIf lastbytes = "02" Then
                                returnCode = returnCode.Replace("(befehle)", MyResourcetext("strDruckerupload"))
                            ElseIf lastbytes = "03" Then
                                returnCode = returnCode.Replace("(befehle)", MyResourcetext("strBitmapupload"))
                            End If
                        End If
                    ElseIf KennNummer = "1003" Then
                        ' Builds the same key letters as DebugOnline: Wert2 6 = 2 + 4 gives
                        ' "L-T-", which is trimmed below to "L-T".
                        newstring = String.Empty
                        If (Convert.ToInt32(Wert2) And 1) <> 0 Then
                            newstring = newstring & "E-"
                        End If
                        If (Convert.ToInt32(Wert2) And 2) <> 0 Then
                            newstring = newstring & "L-"
                        End If
                        If (Convert.ToInt32(Wert2) And 4) <> 0 Then
                            newstring = newstring & "T-"
                        End If
                        If (Convert.ToInt32(Wert2) And 8) <> 0 Then
                            newstring = newstring & "C-"
                        End If
                        If (Convert.ToInt32(Wert2) And 16) <> 0 Then
                            newstring = newstring & "T-"
                        End If
                        If (Convert.ToInt32(Wert2) And 32) <> 0 Then
                            newstring = newstring & "S-"
                        End If
                        If (Convert.ToInt32(Wert2) And 64) <> 0 Then
                            newstring = newstring & "A-"
                        End If
                        If (Convert.ToInt32(Wert2) And 128) <> 0 Then
                            newstring = newstring & "H-"
                        End If
                        If (Convert.ToInt32(Wert2) And 256) <> 0 Then
                            newstring = newstring & "P-"
                        End If
                        If (Convert.ToInt32(Wert2) And 512) <> 0 Then
                            newstring = newstring & "F-"
                        End If
                        If (Convert.ToInt32(Wert2) And 1024) <> 0 Then
                            newstring = newstring & "U-"
                        End If
                        If (Convert.ToInt32(Wert2) And 2048) <> 0 Then
                            newstring = newstring & "G-"
                        End If
                        If (Convert.ToInt32(Wert2) And 4096) <> 0 Then
                            newstring = newstring & "K-"
                        End If
                        ' Removes the hyphen after the last letter. With none of the bits 1 to
                        ' 4096 set the string is empty and is left as it is.
                        If newstring.Length > 0 Then newstring = newstring.Remove(newstring.Length - 1, 1)
                        ' As in DebugOnline, only the German 1003 row holds (Taste), so English
                        ' output keeps "OLM menu - area " unchanged.
                        returnCode = returnCode.Replace("(Taste)", newstring)
                    End If
                    ' Reached only after a fitting row, since a row that does not fit continues
                    ' the loop. It stops the scan so a later row cannot replace the text.
                    Exit For
                End If
            Next
            ' Empty when no row fitted, because this lookup has no fallback.
            Return returnCode
        Catch ex As Exception
            ' Logs the exception and returns an empty string, which a caller cannot tell apart
            ' from an unmatched event.
            WriteErrorLog(ex, False)
            Return String.Empty
        End Try
    End Function

End Class
