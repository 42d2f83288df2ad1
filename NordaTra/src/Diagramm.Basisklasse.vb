Partial Public Class Diagramm
    Inherits System.Windows.Forms.UserControl

#Region "Labels"
#End Region

End Class
