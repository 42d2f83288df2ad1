''' <summary>
''' Dialog of the SC20 machine types, which the Zuordnung and Automatenspezifisch screens take
''' their data set from through getDataObj. Only its type is known so far.
''' </summary>
Public Class SC20
    Inherits BasisModul.BasisDialog
End Class
