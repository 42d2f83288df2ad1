''' <summary>
''' Lock state of one selection: 0 frei ("0000"), 1 besetzt ("1000"), 2 Schaltperiode ("0010"),
''' 3 gesperrt ("0001"). The Zuordnung screens map the state to these codes on StateChange and
''' write them to SperrenWahl on Leave.
''' </summary>
Public Class Wahleinstellung
    Inherits System.Windows.Forms.UserControl

    Public Enum newEvaState
        Eva5_0
        Eva6_1
    End Enum

    Public Enum CheckStateEnum
        Inactive
    End Enum

    Public Enum newCheckState
        ausgroungen
    End Enum

    ''' <summary>
    ''' OnLayout treats a kind as vertical when it compares less than or equal to
    ''' vertikal_extraextraschmal, so only the first four members stack their options. A new
    ''' vertical kind must be inserted before horizontal_normal, and reordering members changes
    ''' which kinds are laid out in a row.
    ''' </summary>
    Public Enum Ausrichtung
        vertikal_normal
        vertikal_schmal
        veritkal_extraschmal
        vertikal_extraextraschmal
        horizontal_normal
        Cis500_14
        Cis500_21
        BaristaUno
        None
    End Enum

    ''' <summary>Raised when the user picks another state.</summary>
    Public Event StateChange(ByVal sender As Object, ByVal State As Byte)

    ''' <summary>
    ''' Index i of this array is also state number i. The constructor stores i in each button's Tag,
    ''' so the click handler gets the state back from the sender without looking it up.
    ''' </summary>
    Private ReadOnly opt(3) As RadioButton
    Private ReadOnly tip As New ToolTip()
    Private m_State As Integer
    Private m_ShowState As Ausrichtung = Ausrichtung.horizontal_normal
    Private m_EvaState As newEvaState

    Public Sub New()
        Dim texte() As String = {"frei", "besetzt", "Schaltperiode", "gesperrt"}
        For i As Integer = 0 To 3
            opt(i) = New RadioButton()
            opt(i).Text = texte(i)
            opt(i).Tag = i
            opt(i).AutoSize = False
            AddHandler opt(i).Click, AddressOf opt_Click
            Controls.Add(opt(i))
        Next
        opt(0).Checked = True
    End Sub

    ''' <summary>
    ''' Setting this in code checks the matching button but does not raise StateChange, because only
    ''' a Click on an option raises that event. Values outside 0 to 3 are still stored in m_State,
    ''' while the button that was checked before stays checked.
    ''' </summary>
    Public Property CheckState() As Integer
        Get
            Return m_State
        End Get
        Set(ByVal value As Integer)
            m_State = value
            If value >= 0 And value <= 3 Then opt(value).Checked = True
        End Set
    End Property

    Public Property EvaState() As newEvaState
        Get
            Return m_EvaState
        End Get
        Set(ByVal value As newEvaState)
            m_EvaState = value
        End Set
    End Property

    Public Property ShowState() As Ausrichtung
        Get
            Return m_ShowState
        End Get
        Set(ByVal value As Ausrichtung)
            m_ShowState = value
            ' Forces OnLayout to run at once, so the options switch between stacked and in a row
            ' as soon as the kind changes.
            PerformLayout()
        End Set
    End Property

    ''' <summary>Names the selection number in the tooltip of every option.</summary>
    Public Sub SetToolTip(ByVal Wahl As Integer)
        For i As Integer = 0 To 3
            tip.SetToolTip(opt(i), "Wahl " & Wahl & ": " & opt(i).Text)
        Next
    End Sub

    Private Sub opt_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The Tag holds an Integer from 0 to 3, so CByte below cannot overflow.
        m_State = CInt(sender.Tag)
        RaiseEvent StateChange(Me, CByte(m_State))
    End Sub

    ''' <summary>The vertical kinds stack the four options, all others put them in a row.</summary>
    Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
        MyBase.OnLayout(e)
        ' Controls.Add in the constructor can start a layout pass before all four buttons exist,
        ' and this guard skips that early pass.
        If opt Is Nothing OrElse opt(3) Is Nothing Then Return
        Dim vertikal As Boolean = m_ShowState <= Ausrichtung.vertikal_extraextraschmal
        Dim r As Rectangle = ClientRectangle
        For i As Integer = 0 To 3
            If vertikal Then
                ' Integer division gives each option a quarter of the height. With height 102 each
                ' is 25 high, option 2 starts at Y+50, and the last 2 pixels stay empty.
                opt(i).SetBounds(r.X, r.Y + i * r.Height \ 4, r.Width, r.Height \ 4)
            Else
                opt(i).SetBounds(r.X + i * r.Width \ 4, r.Y, r.Width \ 4, r.Height)
            End If
        Next
    End Sub

    Private Sub Wahleinstellung_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The ToolTip is created without a container, so it is released here together with the
        ' control.
        tip.Dispose()
    End Sub

End Class
