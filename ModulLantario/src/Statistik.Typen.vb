' Declares the enums and the payment record nested in the Statistik dialog, which derives from
' BasisModul.BasisDialog. TypSteuerung fixes its three values at 0 to 2. Robimat is a Long whose
' hex codes are grouped by their high nibble: 0x00 to 0x03 general, 0x1X and 0x2X the MX/MY axes,
' 0x3X hooking, 0x4X Korb, 0x5X Korb2Rondel, 0x6X Rondel and 0x7X Shutter. The gaps mean a cast
' number may match no member. WerteLesen_DataType and Zahlungstyp number their members implicitly
' from 0 in declaration order, so reordering them changes their values. A new Zahlungen holds Typ
' Bar (0) and keeps every other field as text, so numbers in it must be parsed before arithmetic.
Partial Public Class Statistik
    Inherits BasisModul.BasisDialog
    Public Enum TypSteuerung
        HG = 0
        KG = 1
        Auster_smc_pl = 2
    End Enum

#Region "robimat serial"
    Public Enum Robimat As Long
        ROB_OK = 0
        ROB_WATCHDOG = 1
        ROB_EEPROM = 2
        ROB_KOLLISION = 3
        ROB_RESET_MX_NULL = &H10
        ROB_RESET_MX_REF = &H11
        ROB_RESET_MY_NULL = &H12
        ROB_RESET_MY_REF = &H13
        ROB_REF_MX_ZERO = &H14
        ROB_REF_MX_REF = &H15
        ROB_REF_MY_ZERO = &H16
        ROB_REF_MY_REF = &H17
        ROB_KORB_MX_ZERO = &H18
        ROB_KORB_MX_REF = &H19
        ROB_KORB_MY_ZERO = &H1A
        ROB_KORB_MY_REF = &H1B
        ROB_MX_NULL = &H20
        ROB_MX_ZERO = &H21
        ROB_MX_REF = &H22
        ROB_MX_STOP = &H23
        ROB_MY_NULL = &H24
        ROB_MY_ZERO = &H25
        ROB_MY_REF = &H26
        ROB_MY_STOP = &H27
        ROB_MXMY_STOP = &H28
        ROB_NICHTEINGEHAKT = &H30
        ROB_RESET_KORB_NICHTHINTEN = &H40
        ROB_RESET_KORB_NICHTVORN = &H41
        ROB_KORB_NICHTHINTEN = &H42
        ROB_KORB_NICHTVORN = &H43
        ROB_RESET_KORB_KLAPPENICHTZU = &H44
        ROB_POSITIONSVORAUSGABE_KLAPPENICHTZU = &H45
        ROB_KORB_KLAPPENICHTZU = &H46
        ROB_KORB_KLAPPENICHTAUF = &H47
        ROB_KORB2RONDEL_RESET_KORBKLAPPENICHTZU = &H50
        ROB_KORB2RONDEL_RESET_KORBNICHTLEER = &H51
        ROB_KORB2RONDEL_KLAPPENICHTZU = &H52
        ROB_KORB2RONDEL_NICHTAUSGEHAKT = &H53
        ROB_KORB2RONDEL_KORBKLAPPENICHTZU = &H54
        ROB_KORB2RONDEL_KORBNICHTLEER = &H55
        ROB_KORB2RONDEL_RONDELNICHTVOLL = &H56
        ROB_KORB2RONDEL_KORB_KLAPPENICHTZU = &H57
        ROB_KORB2RONDEL_HACKEN_NICHTAUSGEHAKT = &H58
        ROB_RESET_RONDEL_NICHTINNEN = &H60
        ROB_RESET_RONDEL_NICHTOFFEN = &H61
        ROB_RONDEL_NICHTINNEN = &H62
        ROB_RONDEL_NICHTOFFEN = &H63
        ROB_RESET_SHUTTER_NICHTOFFEN = &H70
        ROB_RESET_SHUTTER_NICHTZU = &H71
        ROB_SHUTTER_NICHTOFFEN = &H72
        ROB_SHUTTER_NICHTZU = &H73
    End Enum
#End Region

    Public Enum WerteLesen_DataType
        Allgemein
        Bargeld
        Verkaeufe
        Fehler
        Oeffnungen
        JournalKomplett
        JournalEintritt
    End Enum

    Public Structure Zahlungen
        Friend Typ As Statistik.Zahlungstyp
        Friend Anzahl As String
        Friend Gesamtanzahl As String
        Friend Wahl As String
        Friend Datum As String
        Friend Uhrzeit As String
        Friend Verkaufswert As String
    End Structure

    Public Enum Zahlungstyp
        Bar
        Cashless1
        Cashless2
        Token
        Misch
    End Enum

End Class
