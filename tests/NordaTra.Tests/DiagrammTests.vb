Imports Xunit
Imports NordaTra

' Each test draws a Diagramm in a shown Form (run under Xvfb) and drives it through its bars.
Public Class DiagrammTests
    Implements IDisposable

    Private fenster As Form

    Public Sub New()
        FehlerMeldung.Fehler.ParameterInit(False, False, Nothing) ' no popups, no log
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        fenster.Dispose()
    End Sub

    ' Product 0: bar 0 wait 1 s, run 5 s; bar 1 run 8 s; bar 2 run 3 s, 12.5 g. Product 1: bar 4 run 6 s.
    Private Function Neu(typ As Diagramm.MACHTYPE_DEF, produkttyp As Integer) As Diagramm
        Dim d As New Diagramm
        d.ReDimValues(26, 8)
        d.MachTyp = typ : d.Produkttyp = produkttyp : d.ySkala = 2 : d.mx = 1 : d.Header = "Test"
        d.Produkt(0) = "Kaffee" : d.Produkt(1) = "Milch" : d.ShowProdukt(0) = True : d.ShowProdukt(1) = True
        For i As Integer = 6 To 26 : d.Dia_Motornummer(i) = 17 : Next ' WV_DUMMY: not drawn
        d.Dia_Wartezeit(0) = 1 : d.Dia_Laufzeit(0) = 5 : d.Dia_Laufzeit(1) = 8 : d.Dia_Laufzeit(2) = 3 : d.Dia_Menge(2) = 125 : d.Dia_Laufzeit(4) = 6
        Return d
    End Function

    Private Sub Zeige(d As Diagramm)
        fenster = New Form With {.ClientSize = New Size(820, 480)}
        fenster.Controls.Add(d)
        fenster.Show()
        d.DrawDiagramm()
        Application.DoEvents()
    End Sub

    Private Shared Function Balken(d As Diagramm, tab As Integer) As Labels
        Return d.Controls.OfType(Of Labels)().First(Function(l) l.TabIndex = tab)
    End Function

    Private Shared Sub Maus(ctl As Control, methode As String, x As Integer)
        GetType(Control).GetMethod(methode, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {New MouseEventArgs(MouseButtons.Left, 1, x, 2, 0)})
    End Sub

    ' Drags the right edge of bar lbl by 5 px: press, then one move.
    Private Shared Function Ziehe(lbl As Label) As Integer
        Maus(lbl, "OnMouseDown", lbl.Width - 2)
        Maus(lbl, "OnMouseMove", lbl.Width + 5)
        Return lbl.Width
    End Function

    ' Answers the next Werte dialog with wert and OK.
    Private Shared Sub Antworte(wert As Decimal)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.OfType(Of Werte)().FirstOrDefault()
                               If f Is Nothing Then Return
                               t.Stop()
                               CType(f.Controls("dupWert"), NumericUpDown).Value = wert
                               CType(f.Controls("cmdOK"), Button).PerformClick()
                           End Sub
        t.Start()
    End Sub

    <Fact>
    Public Sub Zeichnet_Balken_aus_den_Werten()
        Dim d = Neu(Diagramm.MACHTYPE_DEF.MT_CIS, 1)
        Zeige(d)
        Assert.Equal(4, d.Controls.OfType(Of Labels)().Count())
        Dim b0 = Balken(d, 0)
        Assert.True(b0.lblWartezeit.Width > 0)
        Assert.Equal(5 * b0.lblWartezeit.Width, b0.lblLaufzeit.Width)
        Assert.Equal(8 * b0.lblWartezeit.Width, Balken(d, 1).lblLaufzeit.Width)
    End Sub

    <Fact>
    Public Sub Ziehen_der_Laufzeit_speichert_Zeit_und_meldet_ValueChanged()
        Dim d = Neu(Diagramm.MACHTYPE_DEF.MT_CIS, 1)
        Zeige(d)
        Dim varifx = Balken(d, 0).lblWartezeit.Width
        Dim gemeldet As Single = -1
        AddHandler d.ValueChanged, Sub(i, idx, p, w, l) If i = 1 Then gemeldet = l
        Dim breite = Ziehe(Balken(d, 1).lblLaufzeit)
        Assert.Equal(8 * varifx + 5, breite)
        Assert.Equal(breite / varifx, d.Dia_Laufzeit(1), 4)
        Assert.Equal(d.Dia_Laufzeit(1), gemeldet, 4)
    End Sub

    ' Steam machine (Produkttyp 0): bar 2 is the grinder. A press in the middle of its run and a
    ' small move leave the run as it is.
    <Fact>
    Public Sub Klick_mitten_in_den_Muehlenbalken_aendert_die_Laufzeit_nicht()
        Dim d = Neu(Diagramm.MACHTYPE_DEF.MT_CIS, 0)
        Zeige(d)
        Dim b2 = Balken(d, 2)
        Assert.True(b2.IsMühle)
        Dim lz = b2.lblLaufzeit
        Dim breite = lz.Width
        Maus(lz, "OnMouseDown", breite \ 2)
        Maus(lz, "OnMouseMove", breite \ 2 + 3)
        Assert.Equal(breite, lz.Width)
        Assert.Equal(3.0F, d.Dia_Laufzeit(2))
        ' Bar 4, the second bar of the second product, shows its amount and speed, as in every other product.
        Assert.EndsWith(" / 0%", Balken(d, 4).lblLaufzeit.Text)
    End Sub

    <Fact>
    Public Sub Ziehen_eines_Flowmeter_Impulsbalkens_teilt_durch_den_Flowmeterfaktor()
        Dim d = Neu(Diagramm.MACHTYPE_DEF.MT_CVT, 1)
        Zeige(d)
        Dim varifx = Balken(d, 0).lblWartezeit.Width
        Dim breite = Ziehe(Balken(d, 1).lblLaufzeit)
        Assert.Equal(breite / 1.787 / varifx, d.Dia_Laufzeit(1), 4)
    End Sub

    ' HPE with a valve table that lacks bar 1's motor (0): bar 1 is timed by the flowmeter, as
    ' without a table, and product 1 (sequence 1) starts after it and is drawn.
    <Fact>
    Public Sub HPE_Ventiltabelle_ohne_den_Motor_rechnet_die_Sequenz_mit_der_Laufzeit()
        Dim d = Neu(Diagramm.MACHTYPE_DEF.MT_HPE, 1)
        d.Dia_Ventillaufzeiten.Add(5, 400)
        d.Dia_Menge(1) = 100 : d.Dia_Sequenzindex(1) = 1
        Zeige(d)
        Dim varifx = Balken(d, 0).lblWartezeit.Width
        Assert.Equal(Balken(d, 0).Left + 8 * 1.787 * varifx, Balken(d, 4).Left, 0)
    End Sub

    ' CVT espresso (Produkttyp 0) with the whitener at bar 7 and dry sugar for Instant3 (bar 14):
    ' Instant3's bar 13 starts at 0, with the grinder.
    <Fact>
    Public Sub CVT_Trockenzucker_bei_Instant3_startet_Instant3_bei_null()
        Dim d = Neu(Diagramm.MACHTYPE_DEF.MT_CVT, 0)
        d.Dia_Motornummer(7) = 27 : d.Dia_Laufzeit(7) = 4
        d.Dia_Motornummer(13) = 5 : d.Dia_Laufzeit(13) = 2 : d.Dia_Bezeichnung(14) = 115
        d.Produkt(4) = "Instant3" : d.ShowProdukt(4) = True
        Zeige(d)
        Assert.Equal(Balken(d, 2).Left, Balken(d, 13).Left)
    End Sub

    <Fact>
    Public Sub Ziehen_der_Vordosierzeit_meldet_nur_VordosLZChanged()
        Dim d = Neu(Diagramm.MACHTYPE_DEF.MT_CFS, 0)
        d.Dia_Vordosierlaufzeit = 2
        Zeige(d)
        Dim b1 = Balken(d, 1)
        Assert.True(b1.IsVorbrühzeit)
        Dim varifx = b1.lblWartezeit.Width / 2
        Dim vordos As Single = -1, wertGemeldet = False
        AddHandler d.VordosLZChanged, Sub(i, v) vordos = v
        AddHandler d.ValueChanged, Sub(i, idx, p, w, l) wertGemeldet = True
        Dim breite = Ziehe(b1.lblWartezeit)
        Assert.Equal(breite / varifx, d.Dia_Vordosierlaufzeit, 4)
        Assert.Equal(d.Dia_Vordosierlaufzeit, vordos)
        Assert.False(wertGemeldet)
        Assert.Equal(0, d.Dia_Wartezeit(1))
    End Sub

    <Fact>
    Public Sub Laufzeit_im_Dialog_geaendert_wird_gespeichert_und_gemeldet()
        Dim d = Neu(Diagramm.MACHTYPE_DEF.MT_CIS, 1)
        Zeige(d)
        Dim gemeldet As Single = -1
        AddHandler d.ValueChanged, Sub(i, idx, p, w, l) If i = 1 Then gemeldet = l
        Antworte(7.5D)
        Balken(d, 1).cmnLaufzeit.PerformClick()
        Assert.Equal(7.5, d.Dia_Laufzeit(1))
        Assert.Equal(7.5F, gemeldet)
    End Sub

    <Fact>
    Public Sub Grammmenge_im_Dialog_wird_in_Zehnteln_gespeichert()
        Dim d = Neu(Diagramm.MACHTYPE_DEF.MT_CIS, 1)
        Zeige(d)
        Dim menge As Single = -1
        AddHandler d.MengeChanged, Sub(i, idx, p, m) menge = m
        Antworte(9.5D)
        Balken(d, 2).cmnMenge.PerformClick()
        Assert.Equal(95.0F, d.Dia_Menge(2))
        Assert.Equal(95.0F, menge)
    End Sub
End Class
