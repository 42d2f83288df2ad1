' Builds a price-selection grid inside a group box, checks and normalises the prices typed into
' it, and writes each accepted edit into per-article arrays through DataCompare.
' SettingDataGridView creates the columns, the context menu, the group box and two buttons, and
' the grid's event handlers then rely on that fixed column order. CellValueChanged and CellEndEdit
' find the article index from column 0 through map.P2W, minus 1 and minus m_IData.m_Offset. Price
' columns are given the culture's decimal separator, checked against intNachkommastellen and
' stored scaled by 10 ^ intNachkommastellen. Double-clicking the motor column selects the matching
' buttons in m_Frame and p_Frame, and any exception is passed to FehlerMeldung as FehlerMitExit.
Partial Public Class ZuordnungFSSUE
    Inherits UserControl

    Private Function CheckPriceInput(ByVal value As String) As Boolean
        ' The pattern is anchored at both ends and accepts digits, optionally followed by one '.'
        ' or ',' and then 1 to intNachkommastellen digits. With intNachkommastellen = 2, "12",
        ' "12,5" and "12.50" match, while "12.505", ",5", "12," and "-3" do not. The regex is
        ' built on every call, so it always uses the current value of intNachkommastellen.
        Dim ziffer As New Text.RegularExpressions.Regex("^((\d+)((\.|\,)(\d{1," & intNachkommastellen & "}))?)$")
        Return ziffer.IsMatch(value)
    End Function

    ''' <summary>
    ''' Double-clicking a motor-list cell selects every m_Frame button whose motor text occurs
    ''' anywhere in that cell and deselects the rest. It then selects only those p_Frame buttons
    ''' whose Selection equals the row's column 0 value.
    ''' </summary>
    Private Sub dgvPriceWahl_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPriceWahl.CellDoubleClick
        Dim motHgStr As String
        Try
            ' A row index of -1 means the column header was double-clicked, so header clicks are
            ' ignored here.
            If e.ColumnIndex = 5 And e.RowIndex >= 0 Then
                motHgStr = dgvPriceWahl(5, e.RowIndex).Value
                For r As Integer = 0 To m_Frame.Count - 1
                    For c As Integer = 0 To m_Frame(r).btnCount - 1
                        ' This is a substring test, not a list lookup, so a motor value found
                        ' anywhere in the cell text counts as a match.
                        If motHgStr.IndexOf(m_Frame(r).btn(c).motor) <> -1 Then
                            m_Frame(r).btn(c).Selected(True)
                        Else
                            m_Frame(r).btn(c).Selected(False)
                        End If
                    Next c
                Next r
                For r As Integer = 0 To p_Frame.Count - 1
                    For c As Integer = 0 To p_Frame(r).btnCount - 1
                        If p_Frame(r).btn(c).Selection = dgvPriceWahl(0, e.RowIndex).Value Then
                            p_Frame(r).btn(c).Selected(True)
                        Else
                            p_Frame(r).btn(c).Selected(False)
                        End If
                    Next c
                Next r
            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.FehlerMitExit, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces a rejected entry with a marker and shows it in red. The caller skips DataCompare
    ''' for such a cell, so the article's stored price is left unchanged.
    ''' </summary>
    Private Sub ErrorInput(ByVal ChangedCell As DataGridViewCell)
        ChangedCell.Value = "???"
        ChangedCell.Style.ForeColor = Color.Crimson
    End Sub

    ''' <summary>
    ''' Creates the 14 grid columns, the context menu, the group box and the commit and cancel
    ''' buttons. The event handlers address columns by index: 0 choice, 1 cash price, 2 name, 3 and
    ''' 4 price lists, 5 motor list, and 6 onward flags. Changing the order in AddRange below would
    ''' break those handlers.
    ''' </summary>
    Private Sub SettingDataGridView()
        Dim colHead2 As New DataGridViewCellStyle
        Dim colHead5 As New DataGridViewCellStyle
        Dim colHead6 As New DataGridViewCellStyle
        Dim colHead7 As New DataGridViewCellStyle
        Dim colHead8 As New DataGridViewCellStyle
        Dim colHead9 As New DataGridViewCellStyle
        Dim colHead10 As New DataGridViewCellStyle

        colWahl = New DataGridViewTextBoxColumn()
        colHead2.BackColor = System.Drawing.Color.Gray
        colWahl.DefaultCellStyle = colHead2
        colWahl.Name = "colWahl"
        colWahl.HeaderText = resources.GetString("Wahl")
        ' Column 0 is read-only because its value is what map.P2W turns into the article index.
        colWahl.ReadOnly = True
        colWahl.Width = 40

        colBarPrice = New DataGridViewTextBoxColumn()
        colHead5.BackColor = Color.FromArgb(255, 224, 192)
        colBarPrice.DefaultCellStyle = colHead5
        colBarPrice.Name = "colBarPrice"
        ' Price headers have the currency sign appended, for example the "Preis" text followed by
        ' a space and m_strCurrencySign.
        colBarPrice.HeaderText = resources.GetString("Preis") & " " & m_strCurrencySign
        colBarPrice.Width = 85

        colBez = New DataGridViewTextBoxColumn()
        colHead6.BackColor = Color.FromArgb(255, 192, 192)
        colBez.DefaultCellStyle = colHead6
        colBez.Name = "colBez"
        colBez.HeaderText = resources.GetString("Bezeichnug")
        colBez.Width = 100

        colPriceList1DA = New DataGridViewTextBoxColumn()
        colHead7.BackColor = Color.FromArgb(192, 255, 255)
        colPriceList1DA.DefaultCellStyle = colHead7
        colPriceList1DA.Name = "colPriceList1DA"
        colPriceList1DA.HeaderText = resources.GetString("PreisListe1DA") & " " & m_strCurrencySign
        colPriceList1DA.Width = 80

        colPriceList2DA = New DataGridViewTextBoxColumn()
        colHead8.BackColor = Color.FromArgb(192, 192, 255)
        colPriceList2DA.DefaultCellStyle = colHead8
        colPriceList2DA.Name = "colPriceList2DA"
        colPriceList2DA.HeaderText = resources.GetString("PreisListe2DA") & " " & m_strCurrencySign
        colPriceList2DA.Width = 80

        colMotorList = New DataGridViewTextBoxColumn()
        colHead9.BackColor = Color.FromArgb(128, 128, 128)
        colMotorList.DefaultCellStyle = colHead9
        colMotorList.Name = "colMotorList"
        colMotorList.ReadOnly = False
        colMotorList.HeaderText = resources.GetString("MotorListe")
        colMotorList.Width = 65

        ' The flag column numbers count up while their header resources count down: colFlag1 shows
        ' F8 and colFlag8 shows F1. Their backgrounds alternate between Beige and Bisque.
        colFlag1 = New DataGridViewCheckBoxColumn()
        colFlag1.Name = "colFlag1"
        colFlag1.HeaderText = resources.GetString("F8")
        colFlag1.Width = 25
        colFlag1.CellTemplate = New DataGridViewCheckBoxCell()
        colFlag1.CellTemplate.Style.BackColor = Color.Beige
        colFlag1.ToolTipText = resources.GetString("F8_full_name")

        colFlag2 = New DataGridViewCheckBoxColumn()
        colFlag2.Name = "colFlag2"
        colFlag2.HeaderText = resources.GetString("F7")
        colFlag2.Width = 25
        colFlag2.CellTemplate = New DataGridViewCheckBoxCell()
        colFlag2.CellTemplate.Style.BackColor = Color.Bisque
        colFlag2.ToolTipText = resources.GetString("F7_full_name")

        colFlag3 = New DataGridViewCheckBoxColumn()
        colFlag3.Name = "colFlag3"
        colFlag3.HeaderText = resources.GetString("F6")
        colFlag3.Width = 25
        colFlag3.CellTemplate = New DataGridViewCheckBoxCell()
        colFlag3.CellTemplate.Style.BackColor = Color.Beige
        colFlag3.ToolTipText = resources.GetString("F6_full_name")

        colFlag4 = New DataGridViewCheckBoxColumn()
        colFlag4.Name = "colFlag4"
        colFlag4.HeaderText = resources.GetString("F5")
        colFlag4.Width = 25
        colFlag4.CellTemplate = New DataGridViewCheckBoxCell()
        colFlag4.CellTemplate.Style.BackColor = Color.Bisque
        colFlag4.ToolTipText = resources.GetString("F5_full_name")

        colFlag5 = New DataGridViewCheckBoxColumn()
        colFlag5.Name = "colFlag5"
        colFlag5.HeaderText = resources.GetString("F4")
        colFlag5.Width = 25
        colFlag5.CellTemplate = New DataGridViewCheckBoxCell()
        colFlag5.CellTemplate.Style.BackColor = Color.Beige
        colFlag5.ToolTipText = resources.GetString("F4_full_name")

        colFlag6 = New DataGridViewCheckBoxColumn()
        colFlag6.Name = "colFlag6"
        colFlag6.HeaderText = resources.GetString("F3")
        colFlag6.Width = 25
        colFlag6.CellTemplate = New DataGridViewCheckBoxCell()
        colFlag6.CellTemplate.Style.BackColor = Color.Bisque
        colFlag6.ToolTipText = resources.GetString("F3_full_name")

        colFlag7 = New DataGridViewCheckBoxColumn()
        colFlag7.Name = "colFlag7"
        colFlag7.HeaderText = resources.GetString("F2")
        colFlag7.Width = 25
        colFlag7.CellTemplate = New DataGridViewCheckBoxCell()
        colFlag7.CellTemplate.Style.BackColor = Color.Beige
        colFlag7.ToolTipText = resources.GetString("F2_full_name")

        colFlag8 = New DataGridViewCheckBoxColumn()
        colFlag8.Name = "colFlag8"
        colFlag8.HeaderText = resources.GetString("F1")
        colFlag8.Width = 25
        colFlag8.CellTemplate = New DataGridViewCheckBoxCell()
        colFlag8.CellTemplate.Style.BackColor = Color.Bisque
        colFlag8.ToolTipText = resources.GetString("F1_full_name")

        ' The context menu offers fill-down, a "copy to" submenu with three targets (price and the
        ' two price lists), an offset entry and an offset-change entry. The offset entry starts
        ' with the caption "0,0" followed by the currency sign.
        Dim PopUp As New ContextMenu

        'Define Menu Item for each PopUp Item
        Dim item1 As New MenuItem(resources.GetString("AbwaertsFuellen"))
        Dim item2 As New MenuItem(resources.GetString("KopiereNach"))
        m_Item21 = New MenuItem(resources.GetString("Preis"))
        m_Item22 = New MenuItem(resources.GetString("PreisListe1DA"))
        m_Item23 = New MenuItem(resources.GetString("PreisListe2DA"))
        m_Item3 = New MenuItem(resources.GetString("Offset") & "  0,0 " & m_strCurrencySign)
        Dim item4 As New MenuItem(resources.GetString("Offset_aendern"))

        'Add each Menu Item to the MenuItems Collection of the PopUp
        If showPriceLists = False Then
            item2.Enabled = False
            m_Item3.Enabled = False
            item4.Enabled = False
        End If
        item2.MenuItems.Add(m_Item21)
        item2.MenuItems.Add(m_Item22)
        item2.MenuItems.Add(m_Item23)

        m_Item3.Checked = False
        PopUp.MenuItems.Add(item1)
        PopUp.MenuItems.Add(item2)
        PopUp.MenuItems.Add(m_Item3)
        PopUp.MenuItems.Add(item4)

        ' Associate Procedure to each PopUp Item by Adding Handler
        AddHandler item1.Click, AddressOf item1_Click
        AddHandler m_Item21.Click, AddressOf m_Item21_Click
        AddHandler m_Item22.Click, AddressOf m_Item22_Click
        AddHandler m_Item23.Click, AddressOf m_Item23_Click
        AddHandler m_Item3.Click, AddressOf m_Item3_Click
        AddHandler item4.Click, AddressOf item4_Click


        colHead10.Alignment = DataGridViewContentAlignment.MiddleLeft
        colHead10.BackColor = SystemColors.Control
        colHead10.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        colHead10.ForeColor = SystemColors.WindowText
        colHead10.SelectionBackColor = SystemColors.Highlight
        colHead10.SelectionForeColor = SystemColors.HighlightText
        colHead10.WrapMode = DataGridViewTriState.[True]
        dgvPriceWahl = New DataGridView()
        ' The grid's x position comes from the COLUMN_FLAG5 constant.
        dgvPriceWahl.Location = New Point(COLUMN_FLAG5, 15)
        dgvPriceWahl.Size = New Size(715, 145)
        dgvPriceWahl.ColumnHeadersDefaultCellStyle = colHead10
        dgvPriceWahl.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        dgvPriceWahl.Name = "dgvPriceWahl"
        dgvPriceWahl.SelectionMode = DataGridViewSelectionMode.CellSelect
        dgvPriceWahl.Visible = True
        dgvPriceWahl.AllowUserToAddRows = False
        dgvPriceWahl.AllowUserToDeleteRows = False
        dgvPriceWahl.ContextMenu = PopUp
        ' The position in this array fixes each column's index.
        dgvPriceWahl.Columns.AddRange(New DataGridViewColumn() {colWahl,
                                                                colBarPrice,
                                                                colBez,
                                                                colPriceList1DA,
                                                                colPriceList2DA,
                                                                colMotorList,
                                                                colFlag1,
                                                                colFlag2,
                                                                colFlag3,
                                                                colFlag4,
                                                                colFlag5,
                                                                colFlag6,
                                                                colFlag7,
                                                                colFlag8})
        ' Hiding the two 80-pixel price-list columns frees 160 pixels. The name column grows from
        ' 100 to 160 (+60) and the motor column from 65 to 165 (+100), so the total width stays
        ' the same.
        If showPriceLists = False Then
            dgvPriceWahl.Columns(3).Visible = False
            dgvPriceWahl.Columns(4).Visible = False
            dgvPriceWahl.Columns(2).Width = 160
            dgvPriceWahl.Columns(5).Width = 165
        End If
        gbPriceWahl = New System.Windows.Forms.GroupBox()
        gbPriceWahl.Location = New Point(30, 330)
        gbPriceWahl.Size = New Size(735, 210)
        gbPriceWahl.Name = "gbKnoepfe"
        gbPriceWahl.Text = resources.GetString("Preis_Wahl")
        gbPriceWahl.Controls.Add(dgvPriceWahl)
        Me.Controls.Add(gbPriceWahl)

        ' The grid sits at y 15 with height 145 and ends at y 160, so the buttons at y 170 fall
        ' just below it inside the group box.
        btCommit = New Button()
        btCommit.Name = "bCommit"
        btCommit.UseVisualStyleBackColor = True
        btCommit.Text = resources.GetString("btCommit")
        btCommit.Location = New Point(540, 170)
        btCommit.Size = New Size(80, 30)
        gbPriceWahl.Controls.Add(btCommit)

        btCancel = New Button()
        btCancel.Name = "btCancel"
        btCancel.UseVisualStyleBackColor = True
        btCancel.Text = resources.GetString("btCancel")
        btCancel.Location = New Point(635, 170)
        btCancel.Size = New Size(80, 30)
        gbPriceWahl.Controls.Add(btCancel)
    End Sub

    Public Function myFormatCurrency(ByVal s As String) As String
        Dim DeciSeparator As Char = String.Format("{0:0.0}", 0)(1)

        If DeciSeparator = "." Then
            s = s.Replace(",", DeciSeparator)
        Else
            s = s.Replace(".", DeciSeparator)
        End If
        Return (s)
    End Function

    ''' <summary>
    ''' A checkbox click only marks the cell as dirty. Committing at once raises CellValueChanged
    ''' right away, so a flag change is stored without the user having to leave the cell.
    ''' </summary>
    Private Sub CellDirtyChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvPriceWahl.CurrentCellDirtyStateChanged
        Try
            If dgvPriceWahl.IsCurrentCellDirty And TypeOf dgvPriceWahl.CurrentCell Is DataGridViewCheckBoxCell Then
                dgvPriceWahl.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.FehlerMitExit, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Stores an edited cell into the matching article array, choosing the array by column index.
    ''' Price columns must pass CheckPriceInput first, and invalid entries are marked by ErrorInput
    ''' and not stored.
    ''' </summary>
    Private Sub CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvPriceWahl.CellValueChanged
        Try
            If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
                Dim ChangedCell As DataGridViewCell = dgvPriceWahl.Item(e.ColumnIndex, e.RowIndex)
                Dim Row As Integer = ChangedCell.RowIndex
                ' The column 0 value is mapped by map.P2W and shifted to a zero-based index. For
                ' example, if P2W returns 5 and m_Offset is 0, the row writes to index 4.
                Dim ArtikelNr As Integer = map.P2W(dgvPriceWahl.Item(0, Row).Value) - 1 - m_IData.m_Offset
                Dim isValidInput As Boolean = False
                ' Only the three price columns are normalised and checked. For the other columns
                ' isValidInput stays False, but it is not read for them.
                If ChangedCell.ColumnIndex = 1 Or ChangedCell.ColumnIndex = 3 Or ChangedCell.ColumnIndex = 4 Then
                    ChangedCell.Value = myFormatCurrency(Convert.ToString(ChangedCell.Value))
                    isValidInput = CheckPriceInput(ChangedCell.Value)
                End If
                ' inputValue entspricht Format und Wertberreich bei Barpreisen
                If ChangedCell.ColumnIndex = 1 Then
                    If isValidInput = False Then
                        ErrorInput(ChangedCell)
                    Else
                        ChangedCell.Style.ForeColor = Color.Black
                        ChangedCell.Value = myFormatCurrency(ChangedCell.Value)
                        ' The price is stored as a scaled number in string form. With
                        ' intNachkommastellen = 2, "12,50" becomes 12.5 * 100 = 1250, which is
                        ' stored as "1250".
                        DataCompare(Preis(ArtikelNr), Convert.ToString(Convert.ToDouble(ChangedCell.Value) * 10 ^ intNachkommastellen))
                        ' When mach_EVA is "6.1", the same scaled cash price is also written to
                        ' Preis_PC7.
                        If m_IData.mach_EVA = "6.1" Then
                            DataCompare(Preis_PC7(ArtikelNr), CStr(ChangedCell.Value * 10 ^ intNachkommastellen))
                        End If
                    End If
                ElseIf ChangedCell.ColumnIndex = 2 Then
                    ' The name is stored unchanged, with no format check.
                    DataCompare(ProduktName(ArtikelNr), ChangedCell.Value)
                ElseIf ChangedCell.ColumnIndex = 3 Then
                    If isValidInput = False Then
                        ErrorInput(ChangedCell)
                    Else
                        ChangedCell.Style.ForeColor = Color.Black
                        ChangedCell.Value = myFormatCurrency(ChangedCell.Value)
                        ' Price-list values use the same scaling as the cash price. Here the
                        ' scaled number is passed directly, not converted to a string first.
                        DataCompare(PreisList1DA(ArtikelNr), ChangedCell.Value * 10 ^ intNachkommastellen)
                    End If
                ElseIf ChangedCell.ColumnIndex = 4 Then
                    If isValidInput = False Then
                        ErrorInput(ChangedCell)
                    Else
                        ChangedCell.Style.ForeColor = Color.Black
                        ChangedCell.Value = myFormatCurrency(ChangedCell.Value)
                        DataCompare(PreisList2DA(ArtikelNr), ChangedCell.Value * 10 ^ intNachkommastellen)
                    End If
                ElseIf ChangedCell.ColumnIndex = 5 Then
                    ' Commas are stripped before storing, so "1,2,3" is stored as "123".
                    DataCompare(Motorliste(ArtikelNr), ChangedCell.Value.Replace(",", ""))
                ElseIf ChangedCell.ColumnIndex >= 6 And ChangedCell.ColumnIndex <= COLUMN_FLAG8 Then
                    DataCompare(Sperren(ArtikelNr), strSperren(Row))
                End If
            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.FehlerMitExit, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' When editing of the motor-list cell ends, the comma-free motor list is stored again and
    ''' RefreshMotor is called for that article. This makes the motor display follow the finished
    ''' edit.
    ''' </summary>
    Private Sub dgvPriceWahl_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPriceWahl.CellEndEdit
        Try
            Dim ChangedCell As DataGridViewCell = dgvPriceWahl.Item(e.ColumnIndex, e.RowIndex)
            Dim Row As Integer = ChangedCell.RowIndex
            Dim ArtikelNr As Integer = map.P2W(dgvPriceWahl.Item(0, Row).Value) - 1 - m_IData.m_Offset
            If ChangedCell.ColumnIndex = 5 Then
                DataCompare(Motorliste(ArtikelNr), ChangedCell.Value.Replace(",", ""))
                RefreshMotor(ArtikelNr)
            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.FehlerMitExit, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

End Class
