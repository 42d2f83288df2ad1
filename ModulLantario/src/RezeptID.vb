' Shows and edits one recipe ID value that is held in a data collection owned by the parent form.
' When the control becomes visible, it takes that collection from a Cis500 parent and loads the
' "RezeptID" entry into the text box. Every edit is passed to DataCompare together with the loaded
' entry. Leaving the control runs DataSave, which lets the user apply or drop pending changes. The
' same value can also be printed on a single page or exported to an .xls workbook. The visibility
' handler must run first, because the text-change and save handlers rely on m_IData and d that it
' sets.
Option Explicit On

Imports BasisModul
Imports FehlerMeldung
Imports Anwahl
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports C1.C1Excel
Imports System.Drawing
Imports System.IO
Imports System.IO.File
Imports System.Windows.Forms
Imports System.Windows.Forms.SaveFileDialog
Imports System.Drawing.Printing.PrintDocument

Partial Public Class RezeptID

    Dim printFont As Font
    Dim ÜberschriftFont As Font
    Dim ZwischenüberschriftFont As Font
    Dim ZwischenüberschriftFont1 As Font
    Dim HeaderFont As Font

    ''' <summary>
    ''' Page counter for the print job: BeginPrint sets it to 0 and each PrintPage event adds 1
    ''' before drawing.
    ''' </summary>
    Dim PrintPage As Integer

    ''' <summary>
    ''' Data collection taken from the parent form; it stays Nothing until a Cis500 parent is found,
    ''' and the lookup in RezeptIDWerteLesen then fails and is reported.
    ''' </summary>
    Dim m_IData As CIData
    Dim obj As Cis500
    ''' <summary>
    ''' Entry for "RezeptID" loaded by RezeptIDWerteLesen and handed to DataCompare on each text
    ''' change.
    ''' </summary>
    Dim d As DataObj
    Dim BoolÄnderung As Boolean

    '***************************************************************
    Private Sub RezeptID_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        Try
            If Me.Visible = True Then
                Call InputLog("Start RezeptID")
                ' Only a Cis500 parent supplies the data collection; with any other parent m_IData
                ' keeps whatever value it had before.
                If TypeOf (Me.ParentForm) Is Cis500 Then
                    obj = Me.ParentForm
                    If obj IsNot Nothing Then
                        m_IData = obj.getDataObj()
                        Application.DoEvents()
                    End If
                End If
                ' The value is read again each time the control is shown, so the box reflects the
                ' current stored entry rather than an earlier edit.
                Call RezeptIDWerteLesen()
            End If

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Anzeige, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
    '****************************************************************
    Private Sub RezeptID_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave

        Try
            Call InputLog("Ende RezeptID")
            Application.DoEvents()
            ' Leaving the control is the point where edits are either committed or discarded
            ' through DataSave.
            Call DataSave()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Anzeige, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
    '**********************************************************************
    Private Sub txtRezeptID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRezeptID.TextChanged

        Try
            ' Before RezeptIDWerteLesen has run, d is still Nothing when this is called.
            Call DataCompare(d, txtRezeptID.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Anzeige, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
    '*************************************************************
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        Try
            Application.DoEvents()
            ' Resetting the counter makes every print run start again at page 1.
            Me.PrintPage = 0

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Anzeige, "DruckFehler", ex.Message, ex.StackTrace)
        End Try

    End Sub
    '*************************************************************
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Try
            Dim rowHeight As Single
            Dim marginLeft As Single
            Dim marginTop As Single
            Dim xpos1 As Single
            Dim xpos2 As Single
            Dim ypos1 As Single
            Dim i As Integer
            rowHeight = 0
            ypos1 = 0
            i = 0
            marginLeft = e.MarginBounds.Left
            ' The heading is placed 75 units above the top margin; for example, a MarginBounds.Top
            ' of 100 puts it at y = 25, in hundredths of an inch.
            marginTop = e.MarginBounds.Top - 75
            ' The value column starts 210 units right of the left margin, and the heading is
            ' indented 50 units.
            xpos1 = marginLeft + 210
            xpos2 = e.MarginBounds.Left + 50
            Application.DoEvents()
            'Start Y position
            ypos1 = marginTop

            ' The fonts are created once and reused for later pages and print runs.
            If printFont Is Nothing Then
                printFont = New Font("Arial", 10)
                ÜberschriftFont = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
                ZwischenüberschriftFont = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
                ZwischenüberschriftFont1 = New Font("Arial", 10, FontStyle.Bold)
            End If

            Me.PrintPage = Me.PrintPage + 1
            '***********************************************************
            'Drucke Überschrift
            Select Case Me.PrintPage
                ' Page 1 draws the heading, then the label and the ID 30 units lower on one shared
                ' row. HasMorePages = False ends the job after this single page.
                Case 1
                    e.Graphics.DrawString(MyResourcetext("RezeptIDHeader") + ":", ÜberschriftFont, Brushes.Black, xpos2, ypos1, New StringFormat)
                    ypos1 = ypos1 + 30
                    'Drucke RezeptID
                    e.Graphics.DrawString(Label18.Text.Trim, printFont, Brushes.Black, marginLeft, ypos1, New StringFormat)
                    e.Graphics.DrawString(txtRezeptID.Text, printFont, Brushes.Black, xpos1, ypos1, New StringFormat)
                    '*********************************************************************
                    e.HasMorePages = False
            End Select

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Anzeige, "DruckFehler", ex.Message, ex.StackTrace)
        End Try

    End Sub
    ''' <summary>
    ''' Asks for a target file, then writes a one-sheet workbook with the heading, the label and the
    ''' trimmed ID, and remembers the chosen folder for later exports.
    ''' </summary>
    Public Sub ExportOnExcel()
        Try
            Dim StatusMeld As New Status
            Dim myBook As New C1XLBook
            Dim xlStyle1 As New XLStyle(myBook)
            xlStyle1.Font = New System.Drawing.Font("Arial", 12, FontStyle.Underline Or FontStyle.Bold)
            xlStyle1.ForeColor = System.Drawing.Color.Brown
            Dim xlStyle2 As New XLStyle(myBook)
            xlStyle2.Font = New System.Drawing.Font("Arial", 11, FontStyle.Underline Or FontStyle.Bold)
            xlStyle2.ForeColor = System.Drawing.Color.Blue
            Dim xlStyle3 As New XLStyle(myBook)
            xlStyle3.Font = New System.Drawing.Font("Arial", 10, FontStyle.Underline Or FontStyle.Bold)
            xlStyle3.ForeColor = System.Drawing.Color.Black
            Dim xlStyle4 As New XLStyle(myBook)
            xlStyle4.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            xlStyle4.ForeColor = System.Drawing.Color.Black
            Dim xlStyle5 As New XLStyle(myBook)
            xlStyle5.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            xlStyle5.ForeColor = System.Drawing.Color.Black
            Dim xlStyle6 As New XLStyle(myBook)
            xlStyle6.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            xlStyle6.ForeColor = System.Drawing.Color.Black
            xlStyle6.SetBorderStyle(XLLineStyleEnum.Thin)
            '************************************************************
            myBook.Clear()
            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = False
            ' The dialog opens in the folder remembered from the previous export.
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration
            '**************************************************************************************

            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                StatusMeld.Show()
                ' Any failure after the status window is shown is caught so the window can be
                ' closed before the error goes further.
                Try
                Dim m_obj As FileInfo = New FileInfo(SaveFileDialog1.FileName)
                Dim str_saveFileName As String = SaveFileDialog1.FileName
                ' The folder of the chosen file is kept in ExcelpfadKonfiguration and in the
                ' registry through SaveSetting, so the next dialog starts there.
                ExcelpfadKonfiguration = m_obj.DirectoryName
                'Pfad in Registry speichern
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)
                '***************************************************************************************
                Dim XLSheet As XLSheet
                XLSheet = myBook.Sheets(0)
                XLSheet.Name = "Tabelle1"
                '****************************************************************************************
                Dim XLCol As XLColumn
                Dim count As Integer
                Dim chColumn As XLColumn
                Application.DoEvents()

                count = 0
                chColumn = XLSheet.Columns(2)
                ' Only the first two columns get a set width, 3100 for the label and 2600 for the
                ' value; all other columns keep the default.
                For Each XLCol In XLSheet.Columns
                    '***********************************************************************************************
                    Select Case count
                        Case 0
                            XLCol.Width = 3100
                        Case 1
                            XLCol.Width = 2600
                    End Select
                    count += 1
                Next

                ' The progress bar grows by 10 at each of three steps, so an export that succeeds
                ' raises it by 30 in total.
                StatusMeld.prgStatus.Value += 10

                ' Layout: the heading goes in cell (0,0), row 1 stays empty, the label goes in
                ' (2,0) and the ID in (2,1).
                XLSheet(0, 0).SetValue(MyResourcetext("RezeptIDHeader"), xlStyle1)
                XLSheet(2, 0).SetValue(Label18.Text.Trim, xlStyle4)
                XLSheet(2, 1).SetValue(txtRezeptID.Text.Trim, xlStyle5)
                Application.DoEvents()

                StatusMeld.prgStatus.Value += 10
                ' The user has already confirmed overwriting through OverwritePrompt, so an
                ' existing file is deleted before saving.
                If System.IO.File.Exists(str_saveFileName) Then
                    System.IO.File.Delete(str_saveFileName)
                End If
                myBook.Save(str_saveFileName)
                StatusMeld.prgStatus.Value += 10
                StatusMeld.Close()
                MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)
                Catch
                    StatusMeld.Close()
                    Throw
                End Try

            End If

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Anzeige, "ExcelSpeicherFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub
    '********************************************************************************
    Public Sub RezeptIDWerteLesen()
        Try
            ' Accessing m_IData by key throws when m_IData is Nothing; the error is then reported
            ' and the text box keeps its old content.
            d = m_IData("RezeptID")
            txtRezeptID.Text = d.m_strValue
        Catch ex As System.Exception
            Call Fehler.Meldung(Fehler.Art.Anzeige, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    '*******************************************************************************
    Public Sub DataSave()
        Try
            ' When ÄnderungVorhanden reports changes, the user is asked. Yes applies them with
            ' SetÄnderungen, and any other answer resets them. ResetÄnderung then runs in both
            ' cases.
            If ÄnderungVorhanden(m_IData) Then
                Dim Result As MsgBoxResult = Datenänderung()
                If Result = MsgBoxResult.Yes Then
                    SetÄnderungen(m_IData)
                Else : ResetÄnderung(m_IData)
                End If
                ResetÄnderung(m_IData)
            End If
            ' ProduktSelection is set to 255 on every call that gets this far, whether or not
            ' there were changes.
            ProduktSelection = 255
        Catch ex As System.Exception
            Call Fehler.Meldung(Fehler.Art.Speicherfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
 
End Class
