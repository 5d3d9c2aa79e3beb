Imports System.Reflection
Imports Free3GPConverter

' The tests share one settings file and one display: they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts each test from a settings file that holds only the given language, and closes the
''' program's window after it.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected Sub New(Optional language As String = "English")
        File.Delete(AppPaths.INIFILE)
        NativeMethods.Initialize()
        If language <> String.Empty Then
            NativeMethods.WriteSetting("defaultvideoconvert", "fortmat", language)
            NativeMethods.WriteSetting("defaultcodec", "fortmat", "true")
        End If
    End Sub

    ''' <summary>Opens the main window as the program does.</summary>
    Protected Function Start() As MainForm
        Dim form As MainForm = Global.Free3GPConverter.My.MyProject.Forms.MainForm
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Adds the media files to the list as Add files and the drop do.</summary>
    Protected Shared Sub Add(form As MainForm, ParamArray files() As String)
        For Each file As String In files
            Run(form, "ajouterFichier", Media.Item(file))
        Next
    End Sub

    ''' <summary>Closes the main window as its close button does.</summary>
    Protected Sub Close(form As MainForm)
        form.Close()
        form.Dispose()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Close()
            form.Dispose()
        Next
    End Sub

    ''' <summary>Each action answers the next modal dialog, in turn.</summary>
    Protected Shared Sub Answer(ParamArray actions() As Action(Of Form))
        Dim queue As New Queue(Of Action(Of Form))(actions)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                   If dialog IsNot Nothing Then
                                       If queue.Count = 1 Then timer.Stop()
                                       queue.Dequeue()(dialog)
                                   End If
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>The text of the last message box that AnswerMessage answered.</summary>
    Protected shownMessage As String

    ''' <summary>Answers the next message box with that button.</summary>
    Protected Sub AnswerMessage(button As String)
        Answer(Sub(dialog)
                   shownMessage = CStr(Field(dialog, "msgbox_text"))
                   Click(dialog, button)
               End Sub)
    End Sub

    ''' <summary>Clicks the dialog's button of that text.</summary>
    Protected Shared Sub Click(dialog As Form, text As String)
        Dim buttons As IEnumerable(Of Button) = dialog.Controls.OfType(Of Button)()
        If Not buttons.Any() Then
            buttons = CType(Field(dialog, "buttons"), Button()).Where(Function(b) b IsNot Nothing)
        End If
        buttons.First(Function(b) b.Text = text).PerformClick()
    End Sub

    Protected Shared Function Field(target As Object, name As String) As Object
        Dim type As Type = target.GetType()
        Do Until type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance) IsNot Nothing
            type = type.BaseType
        Loop
        Return type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    Protected Shared Sub SetField(target As Object, name As String, value As Object)
        target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(target, value)
    End Sub

    Protected Shared Function Run(target As Object, name As String, ParamArray arguments() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, arguments)
    End Function

    ''' <summary>Lets the window work until the condition holds.</summary>
    Protected Shared Sub WaitUntil(condition As Func(Of Boolean))
        Dim limit As DateTime = DateTime.Now.AddSeconds(60)
        Do Until condition() OrElse DateTime.Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(condition())
    End Sub

    Protected Shared Function Settings() As String
        Return File.ReadAllText(AppPaths.INIFILE)
    End Function
End Class
