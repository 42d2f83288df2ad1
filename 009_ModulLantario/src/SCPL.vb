''' <summary>
''' Dialog of the SCPL machine types, which the Zuordnung and Automatenspezifisch screens take
''' their data set from through getDataObj. Only its type is known so far.
''' </summary>
Public Class SCPL
    Inherits BasisModul.BasisDialog
End Class
