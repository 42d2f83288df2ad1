Partial Class zuordnung_dratera
    Inherits System.Windows.Forms.UserControl

    Public WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Public WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
End Class
