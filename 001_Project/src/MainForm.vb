' Partial half of a Windows Forms window that declares its controls, three timers and the
' component container. It also imports the ANSI PlaySound entry point from winmm.dll along with
' its flag constants, and holds per-line Boolean state in arrays. None of these arrays is given a
' size here, so each one stays Nothing until the class sizes it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents aTextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents aTextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents aTextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents aTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents aTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents aTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents FilterTxT As System.Windows.Forms.TextBox
    Friend WithEvents viewLogCmd As System.Windows.Forms.Button
    Friend WithEvents loadLogsCmd As System.Windows.Forms.Button
    Friend WithEvents loadTodayLog As System.Windows.Forms.Button
    Friend WithEvents LisPanel As System.Windows.Forms.Panel
    Friend WithEvents BadRegLabel As System.Windows.Forms.Label
    Friend WithEvents missedCallLabel As System.Windows.Forms.Label
    Friend WithEvents lisCallTxT As System.Windows.Forms.Label
    Friend WithEvents SettingsPanel As System.Windows.Forms.Panel
    Friend WithEvents CallStateTxT As System.Windows.Forms.TextBox
    Friend WithEvents callt1 As System.Windows.Forms.TextBox
    Friend WithEvents clearLineTimer As System.Windows.Forms.Timer
    Friend WithEvents calllenLab1 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents websiteCmd As System.Windows.Forms.Button
    Friend WithEvents wavTimer As System.Windows.Forms.Timer
    Friend WithEvents progCombo As System.Windows.Forms.ComboBox
    Friend WithEvents LMtimer As System.Windows.Forms.Timer
    Friend WithEvents progCheck As System.Windows.Forms.CheckBox
    Friend WithEvents cidMulti As System.Windows.Forms.Button

    ''' <summary>
    ''' With no As clause, this constant takes the literal's Integer type. The Short flags widen
    ''' when combined, so SND_FILENAME Or SND_ASYNC Or SND_NODEFAULT gives &amp;H20003 for dwFlags.
    ''' </summary>
    Const SND_FILENAME = &H20000
    Const SND_LOOP As Short = &H8
    Const SND_ASYNC As Short = &H1
    Const SND_NODEFAULT As Short = &H2
    ''' <summary>
    ''' The name is marshalled as an ANSI LPStr, so a path containing characters outside the current
    ''' code page may not reach the function intact. The Boolean result reports whether the sound
    ''' could be played.
    ''' </summary>
    Private Declare Function PlaySound Lib "winmm.dll" Alias "PlaySoundA" (<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpszName As String, ByVal hModule As Integer, ByVal dwFlags As Integer) As Boolean
    ' ====== Members ======
    ' Total line opened
    Private m_nTotalLine As Integer

    'Specify if play dial tone when dial - for more than one line implementation
    Private m_bPlayDialTone As Boolean
    ' The muting status
    Private m_arrayMuteLineSPK() As Boolean
    ''' <summary>
    ''' Because these arrays start out Nothing, reading or writing any element before a ReDim throws
    ''' a NullReferenceException.
    ''' </summary>
    Private m_arrayMuteLineMIC() As Boolean
    Private m_arrayAllowListenConf() As Boolean
    Private m_arrayAllowSpeakConf() As Boolean

    Private m_arrayListenLeftSpk() As Boolean
    Private m_arrayListenRightSpk() As Boolean

End Class
