Partial Class zuordnung_dratera
    Inherits System.Windows.Forms.UserControl

End Class
