Partial Public Class HGPZKurzbezeichner
    Partial Public Class MachineModels
        Partial Public Class Variante6403
        End Class 'Partial Public Class Variante6403
    End Class
End Class
