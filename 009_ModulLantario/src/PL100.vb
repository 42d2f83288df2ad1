''' <summary>
''' Dialog of the PL100 machine types, which the Zuordnung and Automatenspezifisch screens take
''' their data set from through getDataObj. Only its type is known so far.
''' </summary>
Public Class PL100
    Inherits BasisModul.BasisDialog
End Class
