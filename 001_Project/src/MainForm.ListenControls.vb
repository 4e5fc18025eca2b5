Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These buttons are Public, so code outside the assembly can reach them, while the Friend
    ''' fields stay inside it; narrowing this access can break outside callers.
    ''' </summary>
    Public WithEvents PamLisClick4 As System.Windows.Forms.Button
    ''' <summary>
    ''' Declaration order here sets neither tab order nor drawing order; those come from each
    ''' control's TabIndex and its position in the form's Controls collection, so reordering these
    ''' fields changes neither.
    ''' </summary>
    Public WithEvents PamLisClick3 As System.Windows.Forms.Button
    Public WithEvents PamLisClick2 As System.Windows.Forms.Button
    Public WithEvents PamLisClick1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Because each field is declared WithEvents, assigning a different control to it moves any
    ''' Handles-bound handlers from the old control to the new one, and assigning Nothing detaches
    ''' them.
    ''' </summary>
    Public WithEvents Pam2Click As System.Windows.Forms.Button
    Public WithEvents Pam3Click As System.Windows.Forms.Button
    Public WithEvents Pam4Click As System.Windows.Forms.Button
    Public WithEvents Pam5Click As System.Windows.Forms.Button
    ''' <summary>
    ''' Each field is Nothing until a control is assigned, so reading its members before then throws
    ''' a NullReferenceException.
    ''' </summary>
    Public WithEvents multiCallChk As System.Windows.Forms.CheckBox
    Public WithEvents HangupLine2 As System.Windows.Forms.Button
    Public WithEvents cidLine2 As System.Windows.Forms.TextBox
    Public WithEvents HyperCmd As System.Windows.Forms.Button
    Public WithEvents cidLine1 As System.Windows.Forms.TextBox
    Public WithEvents cidLogNum1 As System.Windows.Forms.TextBox
    Public WithEvents cidLogNum2 As System.Windows.Forms.TextBox
    Public WithEvents HangUpTran1 As System.Windows.Forms.Button
    ''' <summary>
    ''' These are plain fields rather than properties, so outside code can also reassign them, which
    ''' rewires the WithEvents handlers along with them.
    ''' </summary>
    Public WithEvents macAddressTxT As System.Windows.Forms.TextBox
    Public WithEvents CIDNameLab As System.Windows.Forms.Label
    Public WithEvents popRecCmd As System.Windows.Forms.Button
    Public WithEvents startRecorder As System.Windows.Forms.Button
    Public WithEvents editTranfer As System.Windows.Forms.Button
    Public WithEvents clearNumber As System.Windows.Forms.Button
    Public WithEvents clearNumber1 As System.Windows.Forms.Button
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents byteTxT As System.Windows.Forms.TextBox
    Public WithEvents helpCmd As System.Windows.Forms.Button
    Public WithEvents CustomCmd As System.Windows.Forms.Button
    Public WithEvents recordNameTxT As System.Windows.Forms.TextBox
    Public WithEvents EditSaveFileName1 As System.Windows.Forms.TextBox
    Public WithEvents WavLabel As System.Windows.Forms.Label
    Public WithEvents soundCard As System.Windows.Forms.Button
    Public WithEvents Ring2CheckBox As System.Windows.Forms.CheckBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' Handles-bound events follow only the object the field currently holds, so a control put on
    ''' the form without being stored here gets none of them.
    ''' </summary>
    Public WithEvents whitehangup As System.Windows.Forms.Button

End Class
