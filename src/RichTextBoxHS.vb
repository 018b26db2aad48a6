''' <summary>
''' The rich text box of the room description. HIGHLIGHT sets its SelectionColor,
''' SelectionBackColor and SelectionFont, which RichTextBox itself provides.
''' </summary>
Public Class RichTextBoxHS
    Inherits System.Windows.Forms.RichTextBox
End Class
