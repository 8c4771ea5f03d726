' Stand-in for the ERP framework's data-layer base class: it only carries the application object.
Public Class CLD__BASE
    Public Property oApp As CLE__APP
End Class
