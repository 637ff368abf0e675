Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: a settings folder of each test's own, the main window started as the program
''' starts it, and answers for the modal dialogs that a job opens.
''' </summary>
Friend Module Helpers

    ''' <summary>Each dialog answered, in order: its title, then the text of each label.</summary>
    Public Seen As New List(Of String)

    ''' <summary>
    ''' Empties the program folder of settings, points AppData at an empty folder, and clears what
    ''' modMain holds.
    ''' </summary>
    Public Sub Reset()
        IO.File.Delete(GetExecutePath() & gSettingFileName)
        IO.File.Delete(GetExecutePath() & gOTPListFileName)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString)).FullName)
        ForgetSettings()
    End Sub

    Public Sub ForgetSettings()
        gOTPList = New List(Of otpParam)
        gSetting = New Hashtable
        gSettingFilePath = ""
        gSettingPassword = ""
    End Sub

    ''' <summary>
    ''' Writes gSetting to the program folder, then lets InitApp write the missing list of these
    ''' accounts with gSettingPassword, as it does at a start. Any dialog fails the test.
    ''' </summary>
    Public Sub WriteFiles(ParamArray accounts() As otpParam)
        gSettingFilePath = GetExecutePath()
        SaveSetting(SaveMode.Setting)
        gOTPList = New List(Of otpParam)(accounts)
        Answering(AddressOf InitApp)
    End Sub

    Public Function StartProgram(ParamArray accounts() As otpParam) As frmMain
        WriteFiles(accounts)
        Return ShowMain()
    End Function

    Public Function ShowMain() As frmMain
        Dim main As New frmMain
        Answering(Sub()
                      main.Show()
                      Pump()
                  End Sub)
        Return main
    End Function

    Public Function Account(label As String, Optional viewList As Boolean = True) As otpParam
        Dim result As New otpParam(label)
        result.Secret = "JBSWY3DPEHPK3PXP"
        result.ViewList = viewList
        Return result
    End Function

    Public Sub Pump(Optional milliseconds As Integer = 200)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < until
    End Sub

    ''' <summary>Raises a protected On... method, such as a label's OnClick.</summary>
    Public Sub Raise(target As Control, method As String, e As EventArgs)
        target.GetType.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>
    ''' Runs job while each modal dialog that it opens is handed to the next answer. An answer runs
    ''' after the timer's tick has returned, so the dialogs that it opens in turn are answered too.
    ''' A dialog with no answer left is closed, and the test fails.
    ''' </summary>
    Public Sub Answering(job As Action, ParamArray answers() As Action(Of Form))
        Dim waiting As New Queue(Of Action(Of Form))(answers)
        Dim handled As New HashSet(Of Form)
        Dim unexpected As Integer = 0
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                    If f.Modal AndAlso f.Visible AndAlso handled.Add(f) Then
                        Seen.Add(f.Text & ": " & String.Join(" ", Descendants(f).OfType(Of Label).Select(Function(l) l.Text)))
                        If waiting.Count = 0 Then
                            unexpected += 1
                            f.BeginInvoke(New Action(AddressOf f.Close))
                        Else
                            f.BeginInvoke(waiting.Dequeue(), f)
                        End If
                    End If
                Next
            End Sub
        Seen.Clear()
        timer.Start()
        Try
            job()
        Finally
            timer.Dispose()
        End Try
        Assert.Empty(waiting)
        Assert.Equal(0, unexpected)
    End Sub

    Public Sub PressOK(dialog As Form)
        Press(dialog, "OK")
    End Sub

    Public Sub Press(dialog As Form, text As String)
        Descendants(dialog).OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
    End Sub

    ''' <summary>Types into the box of an input message and presses OK.</summary>
    Public Sub Type(dialog As Form, text As String)
        dialog.Controls("InputData").Text = text
        PressOK(dialog)
    End Sub

    Private Function Descendants(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

End Module
