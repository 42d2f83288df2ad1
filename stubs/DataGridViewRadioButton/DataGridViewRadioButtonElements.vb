' Stands in for the DataGridViewRadioButtonElements library (a radio-button column for the
' DataGridView), which no package registry serves. It holds only what the E60 option grids use:
' a column whose cells show their Items as radio buttons, one below the other; a click on an item
' makes it the cell's Value and ends the edit, so CellEndEdit is raised as for other cells.
Namespace DataGridViewRadioButtonElements

    Public Class DataGridViewRadioButtonColumn
        Inherits DataGridViewColumn

        Public Sub New()
            MyBase.New(New DataGridViewRadioButtonCell())
        End Sub
    End Class

    Public Class DataGridViewRadioButtonCell
        Inherits DataGridViewCell
        Implements IDataGridViewEditingCell

        Private m_Items As New List(Of Object)
        Private m_Auswahl As Object      ' the clicked item until the edit is ended
        Private m_Geändert As Boolean

        ''' <summary>The choices, shown from top to bottom.</summary>
        Public ReadOnly Property Items() As List(Of Object)
            Get
                Return m_Items
            End Get
        End Property

        Public Overrides ReadOnly Property FormattedValueType() As Type
            Get
                Return GetType(String)
            End Get
        End Property

        Public Overrides Function Clone() As Object
            Dim Zelle As DataGridViewRadioButtonCell = CType(MyBase.Clone(), DataGridViewRadioButtonCell)
            Zelle.m_Items = New List(Of Object)(m_Items)
            Return Zelle
        End Function

        Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer, ByVal cellState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
            Using Hintergrund As New SolidBrush(cellStyle.BackColor)
                graphics.FillRectangle(Hintergrund, cellBounds)
            End Using
            PaintBorder(graphics, clipBounds, cellBounds, cellStyle, advancedBorderStyle)
            If m_Items.Count = 0 Then Return
            Dim Höhe As Integer = cellBounds.Height \ m_Items.Count
            For i As Integer = 0 To m_Items.Count - 1
                Dim Zeile As New Rectangle(cellBounds.X + 2, cellBounds.Y + i * Höhe, cellBounds.Width - 4, Höhe)
                Dim Gewählt As Boolean = Object.Equals(m_Items(i), value)
                ControlPaint.DrawRadioButton(graphics, Zeile.X, Zeile.Y + (Höhe - 13) \ 2, 13, 13,
                    If(Gewählt, ButtonState.Checked, ButtonState.Normal) Or If([ReadOnly], ButtonState.Inactive, ButtonState.Normal))
                TextRenderer.DrawText(graphics, CStr(m_Items(i)), cellStyle.Font,
                    New Rectangle(Zeile.X + 17, Zeile.Y, Zeile.Width - 17, Zeile.Height), cellStyle.ForeColor,
                    TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As DataGridViewCellMouseEventArgs)
            If [ReadOnly] Or m_Items.Count = 0 Or DataGridView Is Nothing Then Return
            Dim i As Integer = Math.Min(e.Y * m_Items.Count \ Math.Max(OwningRow.Height, 1), m_Items.Count - 1)
            DataGridView.CurrentCell = Me
            If Not DataGridView.BeginEdit(False) Then Return
            m_Auswahl = m_Items(i)
            m_Geändert = True
            Value = m_Auswahl
            DataGridView.NotifyCurrentCellDirty(True)
            DataGridView.EndEdit()
            m_Auswahl = Nothing
        End Sub

        Public Property EditingCellFormattedValue() As Object Implements IDataGridViewEditingCell.EditingCellFormattedValue
            Get
                Return If(m_Auswahl, Value)
            End Get
            Set(ByVal value As Object)
                m_Auswahl = value
                m_Geändert = True
            End Set
        End Property

        Public Property EditingCellValueChanged() As Boolean Implements IDataGridViewEditingCell.EditingCellValueChanged
            Get
                Return m_Geändert
            End Get
            Set(ByVal value As Boolean)
                m_Geändert = value
            End Set
        End Property

        Public Function GetEditingCellFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingCell.GetEditingCellFormattedValue
            Return EditingCellFormattedValue
        End Function

        Public Sub PrepareEditingCellForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingCell.PrepareEditingCellForEdit
            m_Geändert = False
        End Sub

        Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As System.ComponentModel.TypeConverter, ByVal valueTypeConverter As System.ComponentModel.TypeConverter) As Object
            Return If(m_Auswahl, formattedValue)
        End Function

    End Class

End Namespace
