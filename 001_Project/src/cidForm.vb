''' <summary>
''' The caller-ID form that cidMulti_Click shows. Only the form is here so far: its fields are
''' still to be written.
''' </summary>
Public Class cidForm
    Inherits System.Windows.Forms.Form
End Class
