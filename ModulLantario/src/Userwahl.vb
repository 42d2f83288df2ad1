' A round toggle control that clips itself to an ellipse filling its bounds and draws a ring with
' a centered bold caption. Clicking flips CurrentState between Aktiv and Inaktiv, repaints at
' once, then raises checkstatechange. The color, pen-width and font-size fields are read at paint
' time, so changing them takes effect on the next repaint. Exceptions in load, paint and click go
' to FehlerMeldung as warnings instead of propagating.
Partial Public Class Userwahl
    Inherits UserControl
    Public Enum State
        Aktiv = 0
        Inaktiv = 1
    End Enum
    Public Delegate Sub CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event checkstatechange As CheckStateChanged
    Public CurrentState As State = State.Inaktiv
    Public Caption As String = "S"
    Public MyColor As Color = Color.DarkGray
    Public MyAktivColor As Color = Color.Gold
    Public MyAktivBackColor As Color = Color.Green
    Public MyInaktivBackColor As Color = Color.White
    Public PenDicke As Integer = 15
    Public fontSize As Integer = 15

#Region "Component Designer generated code"

#End Region

    ''' <summary>
    ''' Drawing through CreateGraphics here is not kept; OnPaint redraws the ring and caption
    ''' whenever the control is painted.
    ''' </summary>
    Private Sub UserControl1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Try
            Dim g As Graphics = Me.CreateGraphics()

            Dim gpEllipse As New Drawing2D.GraphicsPath()
            Dim rcItem As New Rectangle(0, 0, Width, Height)

            gpEllipse.AddEllipse(rcItem)
            Me.Region = New Region(gpEllipse)
            gpEllipse.Dispose()

            Using p As New Pen(MyColor, PenDicke)
                g.DrawEllipse(p, rcItem)
            End Using
            g.Dispose()
            Me.BackColor = MyInaktivBackColor
        Catch Ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Warnung, "", Ex.Message, Ex.StackTrace)
        End Try
    End Sub


    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)

        Try
            Dim gpEllipse As New Drawing2D.GraphicsPath()
            Dim rcItem As New Rectangle(0, 0, Width, Height)

            gpEllipse.AddEllipse(rcItem)
            ' The pen is centered on the ellipse edge, so the clip hides its outer half; with
            ' PenDicke 15 about 7 pixels of ring stay visible.
            Me.Region = New Region(gpEllipse)
            gpEllipse.Dispose()

            Dim c As Color
            If CurrentState = State.Aktiv Then
                c = MyAktivColor
            Else
                c = MyColor
            End If
            Using p As New Pen(c, PenDicke)
                pe.Graphics.DrawEllipse(p, rcItem)
            End Using


            Dim f As New Font("Arial", fontSize, FontStyle.Bold)
            Dim x As Integer
            Dim y As Integer
            ' Centers the caption: with Width 40 and a text width of 10, x = (40 - 10) / 2 = 15.
            x = (Width - CInt(pe.Graphics.MeasureString(Caption, f).Width)) / 2
            ' Subtracting 3 from the measured height moves the text down about 1.5 pixels, e.g.
            ' Height 40 and text height 23 give y = 10.
            y = (Height - CInt(pe.Graphics.MeasureString(Caption, f).Height - 3)) / 2

            pe.Graphics.DrawString(Caption, f, Brushes.Black, x, y)
            f.Dispose()
        Catch Ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Warnung, "", Ex.Message, Ex.StackTrace)
        End Try
    End Sub

 
    Private Sub Userwahl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Try
            If CurrentState = State.Aktiv Then
                CurrentState = State.Inaktiv
                ' Refresh repaints synchronously, so the new ring color already shows when
                ' checkstatechange handlers run.
                Me.Refresh()
            Else
                CurrentState = State.Aktiv
                Me.Refresh()
            End If
            RaiseEvent checkstatechange(sender, e)
        Catch Ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Warnung, "", Ex.Message, Ex.StackTrace)
        End Try
    End Sub

End Class
