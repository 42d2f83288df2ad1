''' <summary>
''' Dialog of the FSSUE machine types, which the Zuordnung and Automatenspezifisch screens take
''' their data set from through getDataObj. Only its type is known so far.
''' </summary>
Public Class FSSUE
    Inherits BasisModul.BasisDialog
End Class
