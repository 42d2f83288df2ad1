Imports Xunit
Imports LanveTec
Imports MT = LanveTec.HGPZKurzbezeichner.MACHTYPE_DEF

''' <summary>
''' Every test builds its own HGPZKurzbezeichner. The two that call setKurzbezeichner twice on one
''' instance do so to show that the second call replaces what the first one set.
''' </summary>
Public Class HGPZKurzbezeichnerTests

    <Fact>
    Public Sub SetKurzbezeichner_FillsShortNamesForTypeAndVariant()
        Dim k As New HGPZKurzbezeichner
        ' setKurzbezeichner takes the machine type, the variant as text and a third number, and
        ' returns True when it can fill the tables.
        Assert.True(k.setKurzbezeichner(MT.MT_CIS, "7401", 0))
        ' HGKurzbezeichner is indexed by the slot number as text, so "15" rather than 15.
        Assert.Equal("CAF1", k.HGKurzbezeichner("15").ProduktkurzbezeichnerDE)
        Assert.Equal("Kaffee", k.HGKurzbezeichner("15").BezeichnungDE)
        ' The counts depend on the type and variant. For CIS 7401 the 18 motors match the 18 motor
        ' positions per product that DosierungTests fills, three per group.
        Assert.Equal(29, k.AnzahlMainSchächte)
        Assert.Equal(19, k.AnzahlZuwahlen)
        Assert.Equal(18, k.MaxAnzMotore)
        Assert.Equal(6, k.MaxMotorgruppen)
    End Sub

    ' 009 passes its own machine-type number (Cis500.vb): 13 is HPE, whose variants are Piacere's.
    <Fact>
    Public Sub SetKurzbezeichner_HpeNumberSelectsPiacereAndRenamesMilk()
        Dim k As New HGPZKurzbezeichner
        Assert.True(k.setKurzbezeichner(CType(13, MT), "2101", 0))
        ' 30 motors rather than CIS's 18 shows that the Piacere table was the one taken.
        Assert.Equal(30, k.MaxAnzMotore)
        Assert.Equal("Milch T.", k.HGKurzbezeichner("35").BezeichnungDE)
    End Sub

    ' The HPE milk names stay with HPE: a later call on the same instance for CIS gets the plain names.
    <Fact>
    Public Sub SetKurzbezeichner_HpeNamesDoNotCarryOverToNextType()
        Dim k As New HGPZKurzbezeichner
        Assert.True(k.setKurzbezeichner(CType(13, MT), "2101", 0))
        Assert.True(k.setKurzbezeichner(MT.MT_CIS, "7401", 0))
        ' Had the HPE renaming stayed on the instance, slot 21 would not read the plain CIS name.
        Assert.Equal("Cafe au l.", k.HGKurzbezeichner("21").BezeichnungDE)
    End Sub

    ' Variant 8404 (CIS and CPM): the third cappuccino pair has slots 39 and 40 of its own.
    <Fact>
    Public Sub SetKurzbezeichner_8404ThirdCappuccinoHasOwnSlots()
        ' Both types must give the same names, and a fresh instance per type keeps one run from
        ' feeding the other.
        For Each typ In {MT.MT_CIS, MT.MT_CPM}
            Dim k As New HGPZKurzbezeichner
            Assert.True(k.setKurzbezeichner(typ, "8404", 0))
            Assert.Equal("CAP1", k.HGKurzbezeichner("23").ProduktkurzbezeichnerDE)
            Assert.Equal("CAP3", k.HGKurzbezeichner("39").ProduktkurzbezeichnerDE)
            Assert.Equal("CP3g", k.HGKurzbezeichner("40").ProduktkurzbezeichnerDE)
        Next
    End Sub

    ' Variant 8502 (CIS and CPM): espresso-chocolate and cafe au lait carry their own names, not espresso's.
    <Fact>
    Public Sub SetKurzbezeichner_8502EspChocAndCafeAuLaitKeepTheirNames()
        For Each typ In {MT.MT_CIS, MT.MT_CPM}
            Dim k As New HGPZKurzbezeichner
            Assert.True(k.setKurzbezeichner(typ, "8502", 0))
            Assert.Equal("Esp.Choc", k.HGKurzbezeichner("21").BezeichnungDE)
            Assert.Equal("Cafe au l.", k.HGKurzbezeichner("23").BezeichnungDE)
        Next
    End Sub

    <Fact>
    Public Sub SetKurzbezeichner_CooloptionAddsBothColdSlots()
        Dim k As New HGPZKurzbezeichner
        ' The third argument is 3 here, where the other CIS calls pass 0.
        Assert.True(k.setKurzbezeichner(MT.MT_CIS, "8501", 3))
        Assert.Equal("KW", k.HGKurzbezeichner("43").ProduktkurzbezeichnerDE)
        Assert.Equal("CO2W", k.HGKurzbezeichner("44").ProduktkurzbezeichnerDE)
        Assert.Equal(37, k.AnzahlMainSchächte)
    End Sub

    <Fact>
    Public Sub SetKurzbezeichner_SielCupWithColdOptionAddsNoColdSlot()
        Dim k As New HGPZKurzbezeichner
        Assert.True(k.setKurzbezeichner(MT.MT_SiCu, "2", 3))
        Assert.Equal(8, k.AnzahlMainSchächte)
        ' The table holds 25 entries, 8 main slots plus 17 others; with no cold slot, the count
        ' does not grow.
        Assert.Equal(8 + 17, k.HGKurzbezeichner.Count)
    End Sub

    <Fact>
    Public Sub SetKurzbezeichner_UnknownVariantReturnsFalseAndEmpties()
        Dim k As New HGPZKurzbezeichner
        ' The first call, with a known variant, fills the table. Assert.Empty then shows that a
        ' failed call clears those entries.
        k.setKurzbezeichner(MT.MT_CVT, "5303", 0)
        Assert.False(k.setKurzbezeichner(MT.MT_CVT, "9999", 0))
        Assert.Empty(k.HGKurzbezeichner)
    End Sub

    <Fact>
    Public Sub HGMotortab_LooksUpMotorByNumber()
        ' Column 1 holds the motor number as three-digit text, column 3 its name and column 0 the
        ' section it is listed under.
        Dim tab As String(,) = New HGMotortab.CftMotore().Motortab
        ' First throws if no row has "029", so a missing motor fails here.
        Dim row = Enumerable.Range(0, tab.GetLength(0)).First(Function(i) tab(i, 1) = "029")
        Assert.Equal("Boilerpumpe", tab(row, 3))
        Assert.Equal("VENTILE WARM", tab(row, 0))
    End Sub

    ' Every table has the eight columns DosierungHeiss reads and three-digit numbers, so they sort as text.
    <Fact>
    Public Sub HGMotortab_AllTablesHaveEightColumnsAndThreeDigitNumbers()
        For Each t In GetType(HGMotortab).GetNestedTypes()
            ' A nested type without a public Motortab field or a parameterless constructor makes
            ' this line throw.
            Dim tab = CType(t.GetField("Motortab").GetValue(Activator.CreateInstance(t)), String(,))
            Assert.Equal(8, tab.GetLength(1))
            For i = 0 To tab.GetLength(0) - 1
                Assert.Matches("^\d{3}$", tab(i, 1))
            Next
        Next
    End Sub

End Class
