' Declares an empty class that only inherits ModulLantario.Start.
Imports BasisModul.Globals

Public Class NeuerTest
    Inherits ModulLantario.Start
End Class
