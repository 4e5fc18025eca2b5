''' <summary>
''' The recording-name form that CustomCmd_Click shows. Only the form is here so far: its fields
''' are still to be written.
''' </summary>
Public Class recordnamefrm
    Inherits System.Windows.Forms.Form
End Class
