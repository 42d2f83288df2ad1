' Builds the table HGKurzbezeichner for one machine type and variant, mapping each slot code to
' its German and English short label, tooltip and designation text, and sets the counters
' MaxMotorgruppen, AnzahlMainSchächte and AnzahlZuwahlen. setKurzbezeichner picks a variant object
' that holds the main slot rows and optional cooling-compartment rows, plus the machine type's
' shared table of selection slots. It copies each six-column row into a DesignationData structure
' and wraps it in a Kurzbezeichnung. Cooling rows are added first, then main rows, then selection
' rows, and a code that is already present is skipped, so the earlier source wins. Piacere shows
' the row layout: code, short label DE and EN, tooltip DE and EN, and a row index into a text
' table.
Partial Public Class HGPZKurzbezeichner


    ''' <summary>
    ''' Kurzbezeichner und Namen zu PZFeld und Produktkurzbezeichner werden fest geladen.
    ''' </summary>
    ''' <param name="Cooloption">0...Kein Kühlfach, 1...Kalt im Hauptfach, 2...Kalt 2. Fach, 3...Wahlweise, Hauptfach, Kühlfach oder hinzubuchbar</param>
    Public Function setKurzbezeichner(ByVal MachTyp As MACHTYPE_DEF, ByVal Variante As String, ByVal Cooloption As Byte) As Boolean

        Dim kzb As Kurzbezeichnung.DesignationData
        ' Declared As Object, so PZFeld and PZFeld_Kalt are bound at run time. Every variant class
        ' must expose members with exactly these names, or the access throws and the Catch below
        ' reports it.
        Dim HauptCfg As Object = Nothing
        ' Comes from the machine type's shared table, not from the variant, so every variant of
        ' one machine type gets the same selection slots.
        Dim ZuwahlCfg As String(,) = Nothing
        Dim KühlfachCfg As String(,) = Nothing
        ' A two-column text table (column 0 German, column 1 English) indexed by the sixth column
        ' of each configuration row.
        Dim TDIndex_HG_Ext As String(,)

        Try
            ' Cleared first, so after a False return HGKurzbezeichner is empty. After an exception
            ' it may hold only part of the slots.
            HGKurzbezeichner.Clear()
            ' Resets every field of the reused structure. Each New Kurzbezeichnung(kzb)
            ' receives its own copy, because a structure is passed by value.
            kzb = Nothing

            ' An unknown machine type or a variant string with no exact match leaves HauptCfg
            ' as Nothing. The function then returns False with HGKurzbezeichner already emptied.
            Select Case CInt(MachTyp)
                ' Each machine type sets ZuwahlCfg and MaxAnzMotore before Variante is checked, so
                ' MaxAnzMotore changes even when the variant is unknown. An unknown machine type
                ' leaves MaxAnzMotore at its previous value.
                Case MACHTYPE_DEF.MT_CFS : ZuwahlCfg = FixedSelections.SelectionCodeTable : MaxAnzMotore = FixedSelections.MAXANZMOTORE
                    Select Case Variante
                        Case "8405" : HauptCfg = New FixedSelections.Variante8405
                        Case "8406" : HauptCfg = New FixedSelections.Variante8406
                        Case "8407" : HauptCfg = New FixedSelections.Variante8407
                        Case "7305" : HauptCfg = New FixedSelections.Variante7305
                        Case "8301" : HauptCfg = New FixedSelections.Variante8301
                    End Select
                Case MACHTYPE_DEF.MT_CFT : ZuwahlCfg = MachineVariants.WahlFixPZFeld : MaxAnzMotore = MachineVariants.MAXANZMOTORE
                    Select Case Variante
                        Case "7302" : HauptCfg = New MachineVariants.Variante7302
                        Case "6304" : HauptCfg = New MachineVariants.Variante6304
                        Case "7303" : HauptCfg = New MachineVariants.Variante7303
                        Case "4202" : HauptCfg = New MachineVariants.Variante4202
                        Case "7304" : HauptCfg = New MachineVariants.Variante7304
                        Case "6305" : HauptCfg = New MachineVariants.Variante6305
                    End Select
                Case MACHTYPE_DEF.MT_CIS : ZuwahlCfg = MachineCodeSet.SelectionTable : MaxAnzMotore = MachineCodeSet.MAXANZMOTORE

                    Select Case Variante
                        Case "7401" : HauptCfg = New MachineCodeSet.Variante7401
                        Case "8401" : HauptCfg = New MachineCodeSet.Variante8401
                        Case "8501" : HauptCfg = New MachineCodeSet.Variante8501
                        Case "8502" : HauptCfg = New MachineCodeSet.Variante8502
                        Case "6401" : HauptCfg = New MachineCodeSet.Variante6401
                        Case "8601" : HauptCfg = New MachineCodeSet.Variante8601
                        Case "8404" : HauptCfg = New MachineCodeSet.Variante8404
                        Case "7502" : HauptCfg = New MachineCodeSet.Variante7502
                        Case "6306" : HauptCfg = New MachineCodeSet.Variante6306
                    End Select

                ' The variant strings are the same as under MT_CIS but resolve to BeverageCodes32
                ' classes, because the machine type is matched before the variant.
                Case MACHTYPE_DEF.MT_CPM : ZuwahlCfg = BeverageCodes32.FixedSelectionCodes : MaxAnzMotore = BeverageCodes32.MAXANZMOTORE
                    Select Case Variante
                        Case "7401" : HauptCfg = New BeverageCodes32.Variante7401
                        Case "8401" : HauptCfg = New BeverageCodes32.Variante8401
                        Case "8501" : HauptCfg = New BeverageCodes32.Variante8501
                        Case "8502" : HauptCfg = New BeverageCodes32.Variante8502
                        Case "6401" : HauptCfg = New BeverageCodes32.Variante6401
                        Case "8601" : HauptCfg = New BeverageCodes32.Variante8601
                        Case "8404" : HauptCfg = New BeverageCodes32.Variante8404
                        Case "7502" : HauptCfg = New BeverageCodes32.Variante7502
                        Case "6306" : HauptCfg = New BeverageCodes32.Variante6306
                    End Select
                Case MACHTYPE_DEF.MT_CIT : ZuwahlCfg = CoffeeMachineModels.SelectionFixTable : MaxAnzMotore = CoffeeMachineModels.MAXANZMOTORE
                    Select Case Variante
                        Case "6302" : HauptCfg = New CoffeeMachineModels.Variante6302
                        Case "7301" : HauptCfg = New CoffeeMachineModels.Variante7301
                        Case "7404" : HauptCfg = New CoffeeMachineModels.Variante7404
                        Case "7405" : HauptCfg = New CoffeeMachineModels.Variante7405
                    End Select

                Case MACHTYPE_DEF.MT_COOL : ZuwahlCfg = COOL.SelectionTable : MaxAnzMotore = COOL.MAXANZMOTORE
                    Select Case Variante
                        Case "7402" : HauptCfg = New COOL.Variante7402
                        Case "8402" : HauptCfg = New COOL.Variante8402
                        Case "8403" : HauptCfg = New COOL.Variante8403
                    End Select

                Case MACHTYPE_DEF.MT_CVS : ZuwahlCfg = MachineModels.WahlFixPZFeld : MaxAnzMotore = MachineModels.MAXANZMOTORE
                    Select Case Variante
                        Case "6301" : HauptCfg = New MachineModels.Variante6301
                        Case "6402" : HauptCfg = New MachineModels.Variante6402
                        Case "6403" : HauptCfg = New MachineModels.Variante6403
                        Case "5302" : HauptCfg = New MachineModels.Variante5302
                        Case "5305" : HauptCfg = New MachineModels.Variante5305
                        Case "6405" : HauptCfg = New MachineModels.Variante6405
                        Case "5308" : HauptCfg = New MachineModels.Variante5308
                        Case "4301" : HauptCfg = New MachineModels.Variante4301
                    End Select

                ' "6301" also appears under MT_CVS and resolves to a different class there, so a
                ' variant string alone does not identify the configuration.
                Case MACHTYPE_DEF.MT_CVS_TS01 : ZuwahlCfg = CvsTs01Machine.FixedSelectionTable : MaxAnzMotore = CvsTs01Machine.MAXANZMOTORE
                    Select Case Variante
                        Case "6301" : HauptCfg = New CvsTs01Machine.Variante6301
                        Case "6406" : HauptCfg = New CvsTs01Machine.Variante6406
                        Case "4303" : HauptCfg = New CvsTs01Machine.Variante4303
                    End Select

                Case MACHTYPE_DEF.MT_CVT : ZuwahlCfg = ChoiceCodes.ChoiceFixCodes : MaxAnzMotore = ChoiceCodes.MAXANZMOTORE
                    Select Case Variante
                        Case "4301" : HauptCfg = New ChoiceCodes.Variante4301
                        Case "5303" : HauptCfg = New ChoiceCodes.Variante5303
                        Case "5304" : HauptCfg = New ChoiceCodes.Variante5304
                        Case "4201" : HauptCfg = New ChoiceCodes.Variante4201
                        Case "3201" : HauptCfg = New ChoiceCodes.Variante3201
                        Case "5201" : HauptCfg = New ChoiceCodes.Variante5201
                    End Select
                Case MACHTYPE_DEF.MT_CVT_KP : ZuwahlCfg = CvtKpCatalog.WahlFixPZFeld : MaxAnzMotore = CvtKpCatalog.MAXANZMOTORE
                    Select Case Variante
                        Case "KP01" : HauptCfg = New CvtKpCatalog.Variante01
                        Case "KP02" : HauptCfg = New CvtKpCatalog.Variante02
                    End Select

                Case MACHTYPE_DEF.MT_EXT : ZuwahlCfg = ExtensionModels.SelectionTable : MaxAnzMotore = ExtensionModels.MAXANZMOTORE
                    Select Case Variante
                        Case "Extended1" : HauptCfg = New ExtensionModels.VarianteXtend
                    End Select
                Case MACHTYPE_DEF.MT_HBU : ZuwahlCfg = HBU.WahlFixPZFeld : MaxAnzMotore = HBU.MAXANZMOTORE
                    Select Case Variante
                        Case "BARISTA_UNO" : HauptCfg = New HBU.VarianteUNO
                        Case "BARISTA_IN" : HauptCfg = New HBU.VarianteIN
                    End Select
                Case MACHTYPE_DEF.MT_HPE : ZuwahlCfg = Piacere.SelectionSlotTable : MaxAnzMotore = Piacere.MAXANZMOTORE
                    Select Case Variante
                        Case "2101" : HauptCfg = New Piacere.Variante2101
                        Case "1101" : HauptCfg = New Piacere.Variante1101
                        Case "2102" : HauptCfg = New Piacere.Variante2102
                        Case "2103" : HauptCfg = New Piacere.Variante2103
                        Case "BARISTA_UNO" : HauptCfg = New Piacere.VarianteUNO
                        Case "BARISTA_IN" : HauptCfg = New Piacere.VarianteIN
                    End Select
                Case MACHTYPE_DEF.MT_ESE : ZuwahlCfg = SiamonieSmart.FixedSelectionCodes : MaxAnzMotore = SiamonieSmart.MAXANZMOTORE
                    Select Case Variante
                        Case "3201" : HauptCfg = New SiamonieSmart.Variante3201
                        Case "3202" : HauptCfg = New SiamonieSmart.Variante3202
                        Case "2101" : HauptCfg = New SiamonieSmart.Variante2101
                    End Select
                Case MACHTYPE_DEF.MT_SiCu : ZuwahlCfg = SielCup.SelectionTable : MaxAnzMotore = SielCup.MAXANZMOTORE
                    Select Case Variante
                        Case "2" : HauptCfg = New SielCup.Variante2
                    End Select
            End Select

            ' The division gives a Double and CByte rounds it to the nearest whole number, with
            ' halves going to the even neighbour: 30 gives 10, 32 (10.67) gives 11, and 33 gives
            ' 11. This runs before the HauptCfg check, so it happens even on a False return.
            MaxMotorgruppen = CByte(MaxAnzMotore / 3)

            ' MT_EXT is the only machine type that reads designations from HGTDIndex_Ext. All
            ' other types use HGTDIndex_HG by reference and read it without changing it.
            If MachTyp = MACHTYPE_DEF.MT_EXT Then
                TDIndex_HG_Ext = HGTDIndex_Ext
            Else
                TDIndex_HG_Ext = HGTDIndex_HG
                If MachTyp = MACHTYPE_DEF.MT_HPE Then
                    ' These three rows are changed in a copy, so HGTDIndex_HG keeps its texts
                    ' for a later call on this instance with another machine type.
                    TDIndex_HG_Ext = CType(HGTDIndex_HG.Clone(), String(,))
                    ' Only rows 21, 30 and 32 of the copy differ. Any configuration row whose
                    ' sixth column is 21, 30 or 32 shows these texts under MT_HPE.
                    TDIndex_HG_Ext(21, 0) = "Cafe latte" : TDIndex_HG_Ext(21, 1) = "Cafe latte"
                    TDIndex_HG_Ext(30, 0) = "Milch T." : TDIndex_HG_Ext(30, 1) = "Milk T."
                    TDIndex_HG_Ext(32, 0) = "UniMilch" : TDIndex_HG_Ext(32, 1) = "UniMilk"
                End If
            End If

            'verarbeite HauptCfg
            AnzahlMainSchächte = 0

            ' This is the only path that returns True. A known variant therefore fills the table
            ' even if it adds no cooling rows.
            If Not IsNothing(HauptCfg) Then

                'Kühlschacht hinzufügen
                If Cooloption <> 0 Then
                    ' If the variant has no cooling rows, a non-zero Cooloption is ignored without
                    ' error. A Cooloption above 3 assigns KühlfachCfg but matches neither branch
                    ' below, so no cooling slot is added.
                    If HauptCfg.PZFeld_Kalt IsNot Nothing Then
                        KühlfachCfg = HauptCfg.PZFeld_Kalt

                        If Cooloption = 1 Or Cooloption = 3 Then
                            With kzb
                                .SlotCode = CByte(KühlfachCfg(0, 0))
                                .newProduktkurzbezeichnerDE = KühlfachCfg(0, 1)
                                .newProduktkurzbezeichnerEN = KühlfachCfg(0, 2)
                                .newToolTipDE = KühlfachCfg(0, 3)
                                .newToolTipEN = KühlfachCfg(0, 4)
                                ' Column 5 is parsed with CInt and used as a row index. A
                                ' non-numeric value or a row outside the text table throws, which
                                ' ends the whole call through the Catch.
                                .newBezeichnungDE = TDIndex_HG_Ext(CInt(KühlfachCfg(0, 5)), 0)
                                .newBezeichnungEN = TDIndex_HG_Ext(CInt(KühlfachCfg(0, 5)), 1)
                                ' HGKurzbezeichner was cleared at the start and is not checked
                                ' here. This means row 0 and row 1 of PZFeld_Kalt must have
                                ' different codes when Cooloption is 3, or Add throws.
                                Me.HGKurzbezeichner.Add(KühlfachCfg(0, 0), New Kurzbezeichnung(kzb))
                                AnzahlMainSchächte += CByte(1)
                            End With
                        End If
                        If Cooloption = 2 Or Cooloption = 3 Then
                            With kzb
                                ' Reads row 1 of PZFeld_Kalt, so for Cooloption 2 or 3 the variant
                                ' needs at least two cooling rows.
                                .SlotCode = CByte(KühlfachCfg(1, 0))
                                .newProduktkurzbezeichnerDE = KühlfachCfg(1, 1)
                                .newProduktkurzbezeichnerEN = KühlfachCfg(1, 2)
                                .newToolTipDE = KühlfachCfg(1, 3)
                                .newToolTipEN = KühlfachCfg(1, 4)
                                .newBezeichnungDE = TDIndex_HG_Ext(CInt(KühlfachCfg(1, 5)), 0)
                                .newBezeichnungEN = TDIndex_HG_Ext(CInt(KühlfachCfg(1, 5)), 1)
                                Me.HGKurzbezeichner.Add(KühlfachCfg(1, 0), New Kurzbezeichnung(kzb))
                                AnzahlMainSchächte += CByte(1)
                            End With
                        End If
                    End If
                End If

                ' PZFeld is read without a Nothing check. A known variant must always provide it,
                ' or GetLength throws.
                Dim MotorCfg As String(,) = HauptCfg.PZFeld

                ' The full row count is added first, and each duplicate code is subtracted again
                ' in the loop. Example: Cooloption 3 adds 2, a PZFeld of 10 rows adds 10, and one
                ' row reusing a cooling code subtracts 1, giving 11. A total above 255 overflows
                ' CByte and throws.
                AnzahlMainSchächte += CByte(MotorCfg.GetLength(0))

                For i = 0 To MotorCfg.GetLength(0) - 1
                    With kzb
                        .SlotCode = CByte(MotorCfg(i, 0))
                        .newProduktkurzbezeichnerDE = MotorCfg(i, 1)
                        .newProduktkurzbezeichnerEN = MotorCfg(i, 2)
                        .newToolTipDE = MotorCfg(i, 3)
                        .newToolTipEN = MotorCfg(i, 4)
                        .newBezeichnungDE = TDIndex_HG_Ext(CInt(MotorCfg(i, 5)), 0)
                        .newBezeichnungEN = TDIndex_HG_Ext(CInt(MotorCfg(i, 5)), 1)
                        ' The key is the code text, not the parsed byte. "5" and "05" would be two
                        ' entries with the same SlotCode, while a repeated "5" is skipped and
                        ' keeps the first row's labels.
                        If Not Me.HGKurzbezeichner.ContainsKey(MotorCfg(i, 0)) Then
                            Me.HGKurzbezeichner.Add(MotorCfg(i, 0), New Kurzbezeichnung(kzb))
                        Else
                            AnzahlMainSchächte -= CByte(1)
                        End If
                    End With
                Next

                'Zuwahlschächte, wenn vorhanden.
                If Not IsNothing(ZuwahlCfg) Then
                    ' AnzahlZuwahlen is written only in this branch. When the machine type has no
                    ' selection table, it keeps the value from an earlier call.
                    AnzahlZuwahlen = CByte(ZuwahlCfg.GetLength(0))
                    For i = 0 To ZuwahlCfg.GetLength(0) - 1
                        With kzb
                            .SlotCode = CByte(ZuwahlCfg(i, 0))
                            .newProduktkurzbezeichnerDE = ZuwahlCfg(i, 1)
                            .newProduktkurzbezeichnerEN = ZuwahlCfg(i, 2)
                            .newToolTipDE = ZuwahlCfg(i, 3)
                            .newToolTipEN = ZuwahlCfg(i, 4)
                            .newBezeichnungDE = TDIndex_HG_Ext(CInt(ZuwahlCfg(i, 5)), 0)
                            .newBezeichnungEN = TDIndex_HG_Ext(CInt(ZuwahlCfg(i, 5)), 1)
                            ' A selection row whose code already belongs to a main or cooling slot
                            ' is dropped and not counted, so the main configuration's labels win
                            ' for that code.
                            If Not Me.HGKurzbezeichner.ContainsKey(ZuwahlCfg(i, 0)) Then
                                Me.HGKurzbezeichner.Add(ZuwahlCfg(i, 0), New Kurzbezeichnung(kzb))
                            Else
                                AnzahlZuwahlen -= CByte(1)
                            End If
                        End With
                    Next
                End If
                Return True
            End If

            ' Reached when no variant object was selected. At this point MaxAnzMotore and
            ' MaxMotorgruppen may already have changed.
            Return False

        Catch ex As Exception
            ' After reporting, control falls out of the function without a Return, so the caller
            ' receives the default False.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Kritisch, "", ex.Message, ex.StackTrace)
        End Try

    End Function

    ''' <summary>
    ''' Holds the finished labels for one slot as read/write properties. setKurzbezeichner creates
    ''' one per dictionary entry from a DesignationData value.
    ''' </summary>
    Public Class Kurzbezeichnung

        ''' <summary>
        ''' Carries one configuration row between the reading loop and the constructor. Its field
        ''' names differ from the property names they fill, for example SlotCode fills PZFeld.
        ''' </summary>
        Public Structure DesignationData
            Dim SlotCode As Byte
            Dim newProduktkurzbezeichnerDE As String
            Dim newProduktkurzbezeichnerEN As String
            Dim newBezeichnungDE As String
            Dim newBezeichnungEN As String
            Dim newToolTipDE As String
            Dim newToolTipEN As String
        End Structure

        ''' <summary>
        ''' Copies all seven fields one to one. Because the argument is a structure passed by value,
        ''' later changes to the caller's kzb do not reach this instance.
        ''' </summary>
        Public Sub New(ByVal neueKurzbezeichner As DesignationData)
            Me._PZFeld = neueKurzbezeichner.SlotCode
            Me._ProduktkurzbezeichnerDE = neueKurzbezeichner.newProduktkurzbezeichnerDE
            Me._ProduktkurzbezeichnerEN = neueKurzbezeichner.newProduktkurzbezeichnerEN
            Me._BezeichnungDE = neueKurzbezeichner.newBezeichnungDE
            Me._BezeichnungEN = neueKurzbezeichner.newBezeichnungEN
            Me._ToolTipDE = neueKurzbezeichner.newToolTipDE
            Me._ToolTipEN = neueKurzbezeichner.newToolTipEN
        End Sub
        Private _PZFeld As Byte
        Property PZFeld As Byte
            Get
                Return _PZFeld
            End Get
            Set(value As Byte)
                _PZFeld = value
            End Set
        End Property

        Private _ProduktkurzbezeichnerDE As String
        Property ProduktkurzbezeichnerDE As String
            Get
                Return _ProduktkurzbezeichnerDE
            End Get
            Set(value As String)
                Try
                    _ProduktkurzbezeichnerDE = value
                Catch ex As Exception
                    FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Kritisch, "", ex.Message, ex.StackTrace)
                End Try
            End Set
        End Property
        Private _ProduktkurzbezeichnerEN As String
        ''' <summary>
        ''' The English short label from newProduktkurzbezeichnerEN is read and written through this
        ''' property, not through a name that matches the German one.
        ''' </summary>
        Property ProductShortNameEN As String
            Get
                Return _ProduktkurzbezeichnerEN
            End Get
            Set(value As String)
                Try
                    _ProduktkurzbezeichnerEN = value
                Catch ex As Exception
                    FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Kritisch, "", ex.Message, ex.StackTrace)
                End Try
            End Set
        End Property

        Private _BezeichnungDE As String
        Property BezeichnungDE As String
            Get
                Return _BezeichnungDE
            End Get
            Set(value As String)
                _BezeichnungDE = value
            End Set
        End Property
        Private _BezeichnungEN As String
        Property BezeichnungEN As String
            Get
                Return _BezeichnungEN
            End Get
            Set(value As String)
                _BezeichnungEN = value
            End Set
        End Property

        Private _ToolTipDE As String
        Property ToolTipDE As String
            Get
                Return _ToolTipDE
            End Get
            Set(value As String)
                _ToolTipDE = value
            End Set
        End Property
        Private _ToolTipEN As String
        Property ToolTipEN As String
            Get
                Return _ToolTipEN
            End Get
            Set(value As String)
                _ToolTipEN = value
            End Set
        End Property

        Private _Position As Integer
    End Class


    Partial Public Class Piacere

        ''' <summary>
        ''' With 30 motors, setKurzbezeichner sets MaxMotorgruppen to 30 / 3 = 10 for MT_HPE.
        ''' </summary>
        Public Const MAXANZMOTORE As Byte = 30

        ''' <summary>
        ''' Used as ZuwahlCfg for every MT_HPE variant, by reference and without a copy. Codes 7 and
        ''' 89 both show "ST" but are separate keys. Every sixth-column value, up to 99 here, must
        ''' be a valid row of the text table or the lookup throws.
        ''' </summary>
        Public Shared SelectionSlotTable(,) As String = {
            {"3", ">>", ">>", "Stärker", "Stronger", "4"},
            {"5", "Kanne", "POT", "Kannenwahl", "Pot", "6"},
            {"6", "<<", "<<", "Schwächer", "Weaker", "7"},
            {"7", "ST", "ST", "Start", "Start", "8"},
            {"12", "UM1", "UM1", "Umschalt 1", "Chr over 1", "36"},
            {"14", "Prem", "Prem", "Premium", "Premium", "45"},
            {"81", "FM1", "FM1", "Frischmilch", "Fresh milk", "99"},
            {"85", "FMFM", "FMFM", "Frischmilch", "Fresh milk", "99"},
            {"87", "DOP", "DOP", "Doppelte Abgabe", "Double dispense", "99"},
            {"89", "ST", "ST", "Start", "Start", "8"},
            {"92", "TOP+", "TOP+", "Topping hinzufügen", "Add Topping", "99"},
            {"93", "FM+", "FM+", "Frischmilch hinzufügen", "Add Fresh milk", "99"},
            {"94", "KAK+", "KAK+", "Kakao hinzufügen", "Add Cacao", "99"}
        }

        Partial Public Class Variante2101

            ''' <summary>
            ''' Main slot rows for this variant, in the same six-column layout as
            ''' SelectionSlotTable, read through late binding as HauptCfg.PZFeld.
            ''' </summary>
            Public PZFeld(,) As String
            ''' <summary>
            ''' Cooling rows, read only when Cooloption is not 0: row 0 for options 1 and 3, and row
            ''' 1 for options 2 and 3. When this field is Nothing, the cooling option has no effect.
            ''' </summary>
            Public PZFeld_Kalt(,) As String

        End Class
    End Class


End Class
