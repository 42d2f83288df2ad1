Partial Public Class DosierungHeiss

    ''' <summary>One row of a LanveTec.HGMotortab motor table (Dosierung_WerteLesen).</summary>
    Private Structure MotorDef
        Public mName As String
        Public mNumber As Integer
        Public mPID As String
        Public mType As Integer
        Public mPosition As Integer
        Public mWarteZeit As Integer
        Public mLaufZeit As Integer
        Public mDrehzahl As Integer
        Public mBezeichnung As Integer
        Public mAlternativtext As Integer
    End Structure

    ''' <summary>A motor group: the MotorBase indexes of its brewer, mixer, valves and motor.</summary>
    Private Structure MotorGroupDef
        Public mName As String
        Public mPID As String
        Public mBruherId As Integer
        Public mMixerId As Integer
        Public mVentilId As Integer
        Public mKaltVentilId As Integer
        Public mMotorId As Integer
    End Structure

    ''' <summary>An entry of cboErsatzMotor: the motor group it stands for.</summary>
    Private Structure ErsatzMotorDef
        Public mMotorGroupId As Integer
    End Structure

    ''' <summary>Result of Test_DZ: which speed lies below or above its limit.</summary>
    Private Enum DZ_Def
        OK
        MixerLT
        MixerGT
        VentilLT
        VentilGT
        ProductLT
        ProductGT
    End Enum

    ''' <summary>Which plausibility test failed last.</summary>
    Private Enum TS_Def
        OK
        DZ
        WZLZ
        WZ
        LZ
        Zuwahl_WZLZ
        ZuwahlBrew_Max
        Preinfusion
    End Enum

End Class

''' <summary>The values of one product as printed and exported (Export_Wertelesen fills them).</summary>
Public Class ExportProduct
    Public ProduktTyp As Integer
    Public Motornummer() As Integer
    Public MengeStr As String
    Public ExtraMengeStr As String
    Public VordosierStr As String
    Public Vordosierlaufzeit As Double
    Public Vordosierwassermenge As Double
    Public WaterSum As Double
    Public WaterSumStr As String
    Public Druckwert1 As Integer
    Public Druckwert2 As Integer
    Public Druckwert3 As Integer
    Public Druckwert1Str As String
    Public Druckwert2Str As String
    Public Druckwert3Str As String
    Public SchwenkarmStr As String
    Public Schwenkarmwartezeit As Integer
    ' Per motor slot: name, times in tenths of a second, speed, quantity (product motors in tenths
    ' of a gram, valves in ml), the group's extra values (product slots) and sequence index.
    Public Motorname() As String
    Public Wartezeit() As Double
    Public Laufzeit() As Double
    Public Drehzahl() As Integer
    Public Menge() As Integer
    Public ExtraDrehzahlStr() As String
    Public ExtraMengeWertStr() As String
    Public SeqIndex() As Integer
End Class
