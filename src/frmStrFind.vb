''' <summary>
''' An empty form class adding nothing to what Form provides.
''' </summary>
Public Class frmStrFind
    Inherits System.Windows.Forms.Form

End Class
