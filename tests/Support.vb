Imports System.IO
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

' The parts read and write files in the process's working folder and share their forms'
' default instances, so the tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>A temporary working folder for one test; the c:\powerdialer\... names land in it.</summary>
Public Class WorkFolder
    Implements IDisposable

    Public ReadOnly Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "suite-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly previous As String = Environment.CurrentDirectory

    Public Sub New()
        Directory.CreateDirectory(Path)
        Environment.CurrentDirectory = Path
    End Sub

    Public Sub Write(name As String, ParamArray lines() As String)
        File.WriteAllText(IO.Path.Combine(Path, name), String.Join(vbCrLf, lines) & vbCrLf)
    End Sub

    Public Function Read(name As String) As String
        Dim full = IO.Path.Combine(Path, name)
        Return If(File.Exists(full), File.ReadAllText(full), Nothing)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' 001's MainForm has no Dispose override that disposes its components, as the other forms'
            ' designers do, so its timers would go on running into the next test: they are disposed here.
            CType(f.GetType().GetField("components", BindingFlags.Instance Or BindingFlags.NonPublic)?.GetValue(f), IDisposable)?.Dispose()
            f.Dispose()
        Next
        Environment.CurrentDirectory = previous
        Directory.Delete(Path, True)
    End Sub
End Class

Public Module Ui
    ''' <summary>Starts a part as its start class does: the form that OnCreateMainForm names, shown.</summary>
    Public Function StartPart(app As WindowsFormsApplicationBase) As Form
        Const Hidden = BindingFlags.Instance Or BindingFlags.NonPublic
        app.GetType().GetMethod("OnCreateMainForm", Hidden).Invoke(app, Nothing)
        Dim form As Form = GetType(WindowsFormsApplicationBase).GetProperty("MainForm", Hidden).GetValue(app)
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>A user's action on a control that has no Perform method: its On... method, with these arguments.</summary>
    Public Sub Raise(control As Control, name As String, args As EventArgs)
        control.GetType().GetMethod("On" & name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {args})
    End Sub

    ''' <summary>Runs the action, answering each message box that it shows; returns their texts.</summary>
    Public Function AnswerDialogs(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If f.GetType().Name = "MessageBoxForm" Then
                            texts.Add(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
                            f.Close()
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

    ''' <summary>
    ''' Whether the action opens this address. Mono here runs, for Process.Start(address), the executable file
    ''' whose path relative to the working folder is the address; a script placed there writes a mark.
    ''' </summary>
    Public Function Opens(work As WorkFolder, address As String, action As Action) As Boolean
        Dim opener = IO.Path.Combine(work.Path, address)
        Directory.CreateDirectory(IO.Path.GetDirectoryName(opener))
        File.WriteAllText(opener, "#!/bin/sh" & vbLf & "echo opened > """ & IO.Path.Combine(work.Path, "mark") & """" & vbLf)
        Process.Start("chmod", "+x """ & opener & """").WaitForExit()
        action()
        WaitFor(Function() work.Read("mark") IsNot Nothing)
        Return work.Read("mark") IsNot Nothing
    End Function

    ''' <summary>Lets the forms run until done() holds, for ten seconds at the most.</summary>
    Public Sub WaitFor(done As Func(Of Boolean))
        Dim until = Date.Now.AddSeconds(10)
        While Not done() AndAlso Date.Now < until
            Pump(50)
        End While
    End Sub

    ''' <summary>The far end of 001's calls: raises the SIP stand-in's event through its backing field, then lets the form run.</summary>
    Public Sub FarEnd(form As Project.MainForm, name As String, args As Object, Optional settle As Integer = 100)
        Dim ocx = form.VaxSIPUserAgentOCX
        CType(ocx.GetType().GetField(name & "Event", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(ocx), [Delegate]).DynamicInvoke(ocx, args)
        Pump(settle)
    End Sub

    ''' <summary>Lets the form's timers and queued work run for the given time.</summary>
    Public Sub Pump(milliseconds As Integer)
        Dim until = Date.Now.AddMilliseconds(milliseconds)
        While Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub
End Module
