Option Strict On
Option Explicit On

Imports System
Imports System.Reflection

Namespace My.Resources
    
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Partial Friend Class MyResource
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("GarreZo.MyResource", GetType(MyResource).Assembly)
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
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Es ist ein Fehler im Modul %s aufgetreten ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property straufgetreten() As String
            Get
                Return ResourceManager.GetString("straufgetreten", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die BAR ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strbar() As String
            Get
                Return ResourceManager.GetString("strbar", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die behoben ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strbehoben() As String
            Get
                Return ResourceManager.GetString("strbehoben", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Beleg ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strBeleg() As String
            Get
                Return ResourceManager.GetString("strBeleg", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Save Bitmap-Datei von der Steuerung! ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strBitmapupload() As String
            Get
                Return ResourceManager.GetString("strBitmapupload", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die CARD BALANCE:  .HK -AKTUELLER SALDO ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strCashless1() As String
            Get
                Return ResourceManager.GetString("strCashless1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Karten.ID  .HK-KARTEN.ID ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strCashless2() As String
            Get
                Return ResourceManager.GetString("strCashless2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Anzeige-Einstellung der Drucker vom Device! ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strDruckerupload() As String
            Get
                Return ResourceManager.GetString("strDruckerupload", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Edelstahl-Drehknopf-Automat ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strEDJ() As String
            Get
                Return ResourceManager.GetString("strEDJ", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Einbau-Linear-Automat Typ A S45° ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strELA() As String
            Get
                Return ResourceManager.GetString("strELA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Einbau-Linear-Automat Typ A - Gestänge S45° ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strELA_HG() As String
            Get
                Return ResourceManager.GetString("strELA_HG", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Einbau-Linear-Automat Typ B S25° ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strELB() As String
            Get
                Return ResourceManager.GetString("strELB", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Einbau-Linear-Automat Typ B - Gestänge S25° ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strELB_HG() As String
            Get
                Return ResourceManager.GetString("strELB_HG", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Einbau-Linear-Automat Typ B ZKS S25° -1 ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strELB0() As String
            Get
                Return ResourceManager.GetString("strELB0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Einbau-Linear-Automat Typ Z S45° ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strELZ() As String
            Get
                Return ResourceManager.GetString("strELZ", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Ex ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strEx() As String
            Get
                Return ResourceManager.GetString("strEx", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Gesamtsumme ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strgesamtSumme() As String
            Get
                Return ResourceManager.GetString("strgesamtSumme", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die SALDO ALTERNATOR  . ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJournaltext0() As String
            Get
                Return ResourceManager.GetString("strJournaltext0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Verkauf ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJournaltext1() As String
            Get
                Return ResourceManager.GetString("strJournaltext1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Kassen-Diff. ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJournaltext10() As String
            Get
                Return ResourceManager.GetString("strJournaltext10", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Kassensturz ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJournaltext2() As String
            Get
                Return ResourceManager.GetString("strJournaltext2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Nachfüllung ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJournaltext3() As String
            Get
                Return ResourceManager.GetString("strJournaltext3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Zahlung ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJournaltext4() As String
            Get
                Return ResourceManager.GetString("strJournaltext4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Konfiguration ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJournaltext5() As String
            Get
                Return ResourceManager.GetString("strJournaltext5", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Gutschrift ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJournaltext6() As String
            Get
                Return ResourceManager.GetString("strJournaltext6", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Versatz-K. ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJournaltext7() As String
            Get
                Return ResourceManager.GetString("strJournaltext7", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Versatz-G. ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJournaltext8() As String
            Get
                Return ResourceManager.GetString("strJournaltext8", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Warengeld ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJournaltext9() As String
            Get
                Return ResourceManager.GetString("strJournaltext9", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die  ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJugendschutz1() As String
            Get
                Return ResourceManager.GetString("strJugendschutz1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die  ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJugendschutz2() As String
            Get
                Return ResourceManager.GetString("strJugendschutz2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die  ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJugendschutz3() As String
            Get
                Return ResourceManager.GetString("strJugendschutz3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die  ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJugendschutz4() As String
            Get
                Return ResourceManager.GetString("strJugendschutz4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die  ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJugendschutz5() As String
            Get
                Return ResourceManager.GetString("strJugendschutz5", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die  ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJugendschutz6() As String
            Get
                Return ResourceManager.GetString("strJugendschutz6", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die  ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strJugendschutz7() As String
            Get
                Return ResourceManager.GetString("strJugendschutz7", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Card ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strkarte() As String
            Get
                Return ResourceManager.GetString("strkarte", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die No Commands ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strkeineBefehle() As String
            Get
                Return ResourceManager.GetString("strkeineBefehle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Save Olm-Datei von der Steuerung! ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strOlmupload() As String
            Get
                Return ResourceManager.GetString("strOlmupload", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Save Steuerungs-Datei vom Device! ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strSteuerungsupload() As String
            Get
                Return ResourceManager.GetString("strSteuerungsupload", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Einzahl-Medaillen, Token ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strToken() As String
            Get
                Return ResourceManager.GetString("strToken", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Trace ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strTrace() As String
            Get
                Return ResourceManager.GetString("strTrace", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die unbekannt ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strunbekannt() As String
            Get
                Return ResourceManager.GetString("strunbekannt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die  ähnelt.
        '''</summary>
        Friend Shared ReadOnly Property strWare() As String
            Get
                Return ResourceManager.GetString("strWare", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
