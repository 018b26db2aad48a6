''' <summary>
''' The map window that btnMap_Click opens; it has no content of its own.
''' </summary>
Public Class frmMap
    Inherits System.Windows.Forms.Form
End Class
