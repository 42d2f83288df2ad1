Imports FehlerMeldung

Partial Public Class ZuordnungFSSUE

    ''' <summary>
    ''' Creates the lists, the promo map and the texts that the other parts of the class use.
    ''' </summary>
    Public Sub New()
        resources = New System.ComponentModel.ComponentResourceManager(GetType(ZuordnungFSSUE))
        m_Frame = New ArrayList
        p_Frame = New ArrayList
        map = New W2P_map
        Preis = New ArrayList
        Preis_PC7 = New ArrayList
        PreisList1DA = New ArrayList
        PreisList2DA = New ArrayList
        Motorliste = New ArrayList
        Sperren = New ArrayList
        ProduktName = New ArrayList
        MoWa = New ArrayList
        AutoScroll = True
    End Sub

    ''' <summary>
    ''' Takes the data set of the FSSUE dialog each time the page is shown, as its sibling pages
    ''' do; the variant names the motor.ini section of the frames. RefreshValues fills the grid.
    ''' </summary>
    Private Sub ZuordnungFSSUE_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        Try
            If Visible AndAlso TypeOf ParentForm Is FSSUE Then
                m_IData = CType(ParentForm, FSSUE).getDataObj()
                m_strVariante = Trim(m_IData("Variante").m_strValue)
                ZuordnungWerteLesen()
                RefreshValues()
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Kritisch, "KeinAutomat", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
