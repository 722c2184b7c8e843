''' <summary>
''' Style chooser reached only from mnuStyles_Click_1, which no menu calls; an empty dialog.
''' </summary>
Public Class StylesUI
    Inherits System.Windows.Forms.Form
End Class
