Option Strict On
Option Explicit On

Imports System


'''<summary>
'''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
Friend Class Texte
    
    Private Shared resourceMan As Global.System.Resources.ResourceManager
    
    Private Shared resourceCulture As Global.System.Globalization.CultureInfo
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
    Friend Sub New()
        MyBase.New
    End Sub
    
    '''<summary>
    '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ModulLantario.Texte", GetType(Texte).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property
    
    '''<summary>
    '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
    '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set
            resourceCulture = value
        End Set
    End Property
    
    Friend Shared ReadOnly Property AllgemeinAn() As String
        Get
            Return ResourceManager.GetString("AllgemeinAn", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property AllgemeinAus() As String
        Get
            Return ResourceManager.GetString("AllgemeinAus", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property Allgemeinfrei() As String
        Get
            Return ResourceManager.GetString("Allgemeinfrei", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property Allgemeingesperrt() As String
        Get
            Return ResourceManager.GetString("Allgemeingesperrt", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property AllgemeinHeader() As String
        Get
            Return ResourceManager.GetString("AllgemeinHeader", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property AllgemeinKommunikation() As String
        Get
            Return ResourceManager.GetString("AllgemeinKommunikation", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property AllgemeinMünze() As String
        Get
            Return ResourceManager.GetString("AllgemeinMünze", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property AllgemeinStatus() As String
        Get
            Return ResourceManager.GetString("AllgemeinStatus", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property AllgemeinTag1() As String
        Get
            Return ResourceManager.GetString("AllgemeinTag1", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property AllgemeinTag2() As String
        Get
            Return ResourceManager.GetString("AllgemeinTag2", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property AllgemeinTag3() As String
        Get
            Return ResourceManager.GetString("AllgemeinTag3", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property AllgemeinTag4() As String
        Get
            Return ResourceManager.GetString("AllgemeinTag4", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property AllgemeinTag5() As String
        Get
            Return ResourceManager.GetString("AllgemeinTag5", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property AllgemeinTag6() As String
        Get
            Return ResourceManager.GetString("AllgemeinTag6", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property AllgemeinTag7() As String
        Get
            Return ResourceManager.GetString("AllgemeinTag7", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property AutomatenspezifischHeader() As String
        Get
            Return ResourceManager.GetString("AutomatenspezifischHeader", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property DosierungExcel1() As String
        Get
            Return ResourceManager.GetString("DosierungExcel1", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property DosierungExcel2() As String
        Get
            Return ResourceManager.GetString("DosierungExcel2", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property DosierungExcel3() As String
        Get
            Return ResourceManager.GetString("DosierungExcel3", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property DosierungExcel4() As String
        Get
            Return ResourceManager.GetString("DosierungExcel4", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property DosierungHeader() As String
        Get
            Return ResourceManager.GetString("DosierungHeader", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_0_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_0_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_0_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_0_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_1_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_1_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_1_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_1_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_10_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_10_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_10_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_10_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_11_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_11_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_11_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_11_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_12_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_12_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_12_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_12_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_13_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_13_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_13_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_13_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_14_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_14_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_14_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_14_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_15_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_15_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_15_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_15_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_16_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_16_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_16_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_16_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_17_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_17_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_17_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_17_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_18_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_18_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_18_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_18_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_19_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_19_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_19_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_19_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_2_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_2_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_2_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_2_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_20_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_20_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_20_clear_HG() As String
        Get
            Return ResourceManager.GetString("E60Flag_20_clear_HG", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_20_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_20_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_21_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_21_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_21_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_21_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_22_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_22_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_22_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_22_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_23_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_23_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_23_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_23_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_24_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_24_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_24_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_24_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_25_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_25_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_25_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_25_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_26_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_26_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_26_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_26_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_27_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_27_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_27_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_27_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_28_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_28_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_28_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_28_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_29_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_29_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_29_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_29_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_3_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_3_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_3_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_3_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_30_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_30_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_30_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_30_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_31_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_31_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_31_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_31_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_4_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_4_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_4_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_4_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_5_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_5_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_5_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_5_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_6_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_6_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_6_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_6_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_7_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_7_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_7_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_7_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_8_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_8_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_8_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_8_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_9_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_9_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_9_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_9_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_default_clear() As String
        Get
            Return ResourceManager.GetString("E60Flag_default_clear", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property E60Flag_default_set() As String
        Get
            Return ResourceManager.GetString("E60Flag_default_set", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property Excelfehlnachricht() As String
        Get
            Return ResourceManager.GetString("Excelfehlnachricht", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property Excelnachricht() As String
        Get
            Return ResourceManager.GetString("Excelnachricht", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property InfoHeader() As String
        Get
            Return ResourceManager.GetString("InfoHeader", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property ModJa() As String
        Get
            Return ResourceManager.GetString("ModJa", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property ModNein() As String
        Get
            Return ResourceManager.GetString("ModNein", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property RezeptIDHeader() As String
        Get
            Return ResourceManager.GetString("RezeptIDHeader", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property SperrzeitenHeader() As String
        Get
            Return ResourceManager.GetString("SperrzeitenHeader", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strAkkuSpannung() As String
        Get
            Return ResourceManager.GetString("strAkkuSpannung", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strBar() As String
        Get
            Return ResourceManager.GetString("strBar", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strBeleg() As String
        Get
            Return ResourceManager.GetString("strBeleg", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strBillVal() As String
        Get
            Return ResourceManager.GetString("strBillVal", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strBitmapupload() As String
        Get
            Return ResourceManager.GetString("strBitmapupload", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strBohnenbehaelter() As String
        Get
            Return ResourceManager.GetString("strBohnenbehaelter", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strCoinmech() As String
        Get
            Return ResourceManager.GetString("strCoinmech", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strDoppel() As String
        Get
            Return ResourceManager.GetString("strDoppel", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strDruckerupload() As String
        Get
            Return ResourceManager.GetString("strDruckerupload", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strFehlerAuf() As String
        Get
            Return ResourceManager.GetString("strFehlerAuf", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strFehlerWeg() As String
        Get
            Return ResourceManager.GetString("strFehlerWeg", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strFuer() As String
        Get
            Return ResourceManager.GetString("strFuer", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJa() As String
        Get
            Return ResourceManager.GetString("strJa", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJournalFehler() As String
        Get
            Return ResourceManager.GetString("strJournalFehler", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJournaltext0() As String
        Get
            Return ResourceManager.GetString("strJournaltext0", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJournaltext1() As String
        Get
            Return ResourceManager.GetString("strJournaltext1", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJournaltext10() As String
        Get
            Return ResourceManager.GetString("strJournaltext10", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJournaltext2() As String
        Get
            Return ResourceManager.GetString("strJournaltext2", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJournaltext3() As String
        Get
            Return ResourceManager.GetString("strJournaltext3", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJournaltext4() As String
        Get
            Return ResourceManager.GetString("strJournaltext4", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJournaltext5() As String
        Get
            Return ResourceManager.GetString("strJournaltext5", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJournaltext6() As String
        Get
            Return ResourceManager.GetString("strJournaltext6", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJournaltext7() As String
        Get
            Return ResourceManager.GetString("strJournaltext7", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJournaltext8() As String
        Get
            Return ResourceManager.GetString("strJournaltext8", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJournaltext9() As String
        Get
            Return ResourceManager.GetString("strJournaltext9", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJugendschutz1() As String
        Get
            Return ResourceManager.GetString("strJugendschutz1", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJugendschutz2() As String
        Get
            Return ResourceManager.GetString("strJugendschutz2", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJugendschutz3() As String
        Get
            Return ResourceManager.GetString("strJugendschutz3", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJugendschutz4() As String
        Get
            Return ResourceManager.GetString("strJugendschutz4", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJugendschutz5() As String
        Get
            Return ResourceManager.GetString("strJugendschutz5", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJugendschutz6() As String
        Get
            Return ResourceManager.GetString("strJugendschutz6", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strJugendschutz7() As String
        Get
            Return ResourceManager.GetString("strJugendschutz7", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strKarte() As String
        Get
            Return ResourceManager.GetString("strKarte", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strkeineBefehle() As String
        Get
            Return ResourceManager.GetString("strkeineBefehle", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strMDB0() As String
        Get
            Return ResourceManager.GetString("strMDB0", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strMDB0_nOK() As String
        Get
            Return ResourceManager.GetString("strMDB0_nOK", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strMDB1() As String
        Get
            Return ResourceManager.GetString("strMDB1", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strMDB1_nOK() As String
        Get
            Return ResourceManager.GetString("strMDB1_nOK", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strMDB2() As String
        Get
            Return ResourceManager.GetString("strMDB2", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strMDB2_nOK() As String
        Get
            Return ResourceManager.GetString("strMDB2_nOK", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strMDB3() As String
        Get
            Return ResourceManager.GetString("strMDB3", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strMDB3_nOK() As String
        Get
            Return ResourceManager.GetString("strMDB3_nOK", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strMilchbehaelter() As String
        Get
            Return ResourceManager.GetString("strMilchbehaelter", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strMit() As String
        Get
            Return ResourceManager.GetString("strMit", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strNein() As String
        Get
            Return ResourceManager.GetString("strNein", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strNicht() As String
        Get
            Return ResourceManager.GetString("strNicht", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strOAJ_a() As String
        Get
            Return ResourceManager.GetString("strOAJ_a", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strOAJ_b() As String
        Get
            Return ResourceManager.GetString("strOAJ_b", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strOAJ2_a() As String
        Get
            Return ResourceManager.GetString("strOAJ2_a", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strOAJ2_b() As String
        Get
            Return ResourceManager.GetString("strOAJ2_b", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strOhne() As String
        Get
            Return ResourceManager.GetString("strOhne", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strOlmupload() As String
        Get
            Return ResourceManager.GetString("strOlmupload", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strPreisAEva50() As String
        Get
            Return ResourceManager.GetString("strPreisAEva50", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strPreisAEva61() As String
        Get
            Return ResourceManager.GetString("strPreisAEva61", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strPreisB() As String
        Get
            Return ResourceManager.GetString("strPreisB", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strPreisListe1() As String
        Get
            Return ResourceManager.GetString("strPreisListe1", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strPreisListe2() As String
        Get
            Return ResourceManager.GetString("strPreisListe2", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strRTab() As String
        Get
            Return ResourceManager.GetString("strRTab", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strSatzbehaelter() As String
        Get
            Return ResourceManager.GetString("strSatzbehaelter", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strStat1() As String
        Get
            Return ResourceManager.GetString("strStat1", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strStat10() As String
        Get
            Return ResourceManager.GetString("strStat10", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strStat10Einheit() As String
        Get
            Return ResourceManager.GetString("strStat10Einheit", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strStat11() As String
        Get
            Return ResourceManager.GetString("strStat11", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strStat11Einheit() As String
        Get
            Return ResourceManager.GetString("strStat11Einheit", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strStat12() As String
        Get
            Return ResourceManager.GetString("strStat12", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strStat13() As String
        Get
            Return ResourceManager.GetString("strStat13", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strStat2() As String
        Get
            Return ResourceManager.GetString("strStat2", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strStat3() As String
        Get
            Return ResourceManager.GetString("strStat3", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strStat4() As String
        Get
            Return ResourceManager.GetString("strStat4", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strStat5() As String
        Get
            Return ResourceManager.GetString("strStat5", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strStat6() As String
        Get
            Return ResourceManager.GetString("strStat6", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strStat7() As String
        Get
            Return ResourceManager.GetString("strStat7", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strStat8() As String
        Get
            Return ResourceManager.GetString("strStat8", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strStat9() As String
        Get
            Return ResourceManager.GetString("strStat9", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strSteuerungsupload() As String
        Get
            Return ResourceManager.GetString("strSteuerungsupload", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strTrace() As String
        Get
            Return ResourceManager.GetString("strTrace", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strTropfschale() As String
        Get
            Return ResourceManager.GetString("strTropfschale", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strUnbekannt() As String
        Get
            Return ResourceManager.GetString("strUnbekannt", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strVerkaufsArtBar() As String
        Get
            Return ResourceManager.GetString("strVerkaufsArtBar", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strVerkaufsArtKarte() As String
        Get
            Return ResourceManager.GetString("strVerkaufsArtKarte", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strVerkaufsArtToken() As String
        Get
            Return ResourceManager.GetString("strVerkaufsArtToken", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strVerkaufsArtUnbekannt() As String
        Get
            Return ResourceManager.GetString("strVerkaufsArtUnbekannt", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strVerkaufsGuthabensArtBar() As String
        Get
            Return ResourceManager.GetString("strVerkaufsGuthabensArtBar", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strVerkaufsGuthabensArtKarte() As String
        Get
            Return ResourceManager.GetString("strVerkaufsGuthabensArtKarte", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strWare() As String
        Get
            Return ResourceManager.GetString("strWare", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strWassermangel4() As String
        Get
            Return ResourceManager.GetString("strWassermangel4", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strWassermangel5() As String
        Get
            Return ResourceManager.GetString("strWassermangel5", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strWassermangel6() As String
        Get
            Return ResourceManager.GetString("strWassermangel6", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strZahlungsart1() As String
        Get
            Return ResourceManager.GetString("strZahlungsart1", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strZahlungsart2() As String
        Get
            Return ResourceManager.GetString("strZahlungsart2", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strZahlungsart3() As String
        Get
            Return ResourceManager.GetString("strZahlungsart3", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strZahlungsart4() As String
        Get
            Return ResourceManager.GetString("strZahlungsart4", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strZahlungsart5() As String
        Get
            Return ResourceManager.GetString("strZahlungsart5", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property strZahlungsart6() As String
        Get
            Return ResourceManager.GetString("strZahlungsart6", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property ZuordnungExcel0() As String
        Get
            Return ResourceManager.GetString("ZuordnungExcel0", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property ZuordnungExcel1() As String
        Get
            Return ResourceManager.GetString("ZuordnungExcel1", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property ZuordnungExcel2() As String
        Get
            Return ResourceManager.GetString("ZuordnungExcel2", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property ZuordnungExcel3() As String
        Get
            Return ResourceManager.GetString("ZuordnungExcel3", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property ZuordnungExcel4() As String
        Get
            Return ResourceManager.GetString("ZuordnungExcel4", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property ZuordnungExcel5() As String
        Get
            Return ResourceManager.GetString("ZuordnungExcel5", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property ZuordnungExcel5a() As String
        Get
            Return ResourceManager.GetString("ZuordnungExcel5a", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property ZuordnungExcel5b() As String
        Get
            Return ResourceManager.GetString("ZuordnungExcel5b", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property ZuordnungExcel5c() As String
        Get
            Return ResourceManager.GetString("ZuordnungExcel5c", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property ZuordnungExcel6() As String
        Get
            Return ResourceManager.GetString("ZuordnungExcel6", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property ZuordnungExcel7() As String
        Get
            Return ResourceManager.GetString("ZuordnungExcel7", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property ZuordnungExcel8() As String
        Get
            Return ResourceManager.GetString("ZuordnungExcel8", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property ZuordnungHeader() As String
        Get
            Return ResourceManager.GetString("ZuordnungHeader", resourceCulture)
        End Get
    End Property
End Class
