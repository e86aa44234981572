Imports System.Reflection

' The library keeps its state in modules and shared objects, as the program does: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the library the way frmStartup does, and answers the dialogs and message boxes that a
''' test's own call opens, so that none is left open.
''' </summary>
Friend Module TestSupport

    Public Component As clsComponent
    ' The text of every message box answered, in order.
    Public Messages As New List(Of String)
    Private Answered As New HashSet(Of Form)
    Private Pending As New List(Of Timer)

    Public Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "rmp3test", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    ''' <summary>
    ''' Writes the given "key=value" lines to Rmp.ini in a new data folder (unless one is given) and
    ''' starts the component on it, as frmStartup_Load does. Returns the data folder.
    ''' </summary>
    Public Function StartOn(Optional ByVal IniLines As String = "", Optional ByVal Folder As String = "") As String
        If Component IsNot Nothing Then Component.ShutDown()
        If Folder = "" Then Folder = NewFolder()
        Dim Ini As String = Path.Combine(Folder, "Rmp.ini")
        If IniLines <> "" Then File.WriteAllText(Ini, IniLines)
        clsShared.cLog.OverrideLogFilename(Path.Combine(Folder, "log.txt"))
        clsShared.cSettings.LoadSettings(Ini)
        Component = New clsComponent
        Component.Startup(Folder, False, Ini)
        Messages.Clear()
        Return Folder
    End Function

    ''' <summary>
    ''' Once a form of type T (that no earlier answer took) is shown, runs Answer on it. The caller
    ''' then makes the call that shows the form modally.
    ''' </summary>
    Public Sub WhenShown(Of T As Form)(ByVal Answer As Action(Of T), Optional ByVal TypeName As String = "")
        Dim Tmr As New Timer With {.Interval = 50}
        Pending.Add(Tmr)
        AddHandler Tmr.Tick,
            Sub()
                Dim Found As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(
                    Function(f) f.Visible AndAlso Not Answered.Contains(f) AndAlso (TypeName = "" OrElse f.GetType.Name = TypeName))
                If Found Is Nothing Then Exit Sub
                Tmr.Stop()
                Answered.Add(Found)
                Answer(Found)
            End Sub
        Tmr.Start()
    End Sub

    ''' <summary>Answers the next message box with the button of that text, keeping its message.</summary>
    Public Sub AnswerMsgBox(Optional ByVal ButtonText As String = "OK")
        WhenShown(Of Form)(
            Sub(Box)
                Messages.Add(CStr(Box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box)))
                Box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = ButtonText).PerformClick()
            End Sub, "MessageBoxForm")
    End Sub

    ' Answers the next OpenFileDialog (a CommonDialog+DialogForm under Mono) with FileName.
    Public Sub AnswerOpenFile(ByVal FileName As String)
        WhenShown(Of Form)(Sub(f)
                               f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = FileName
                               f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                           End Sub, "DialogForm")
    End Sub

    ''' <summary>The visible main window, shown as ShowMain shows it.</summary>
    Public Function MainWindow() As frmMain
        Component.ShowMain()
        Return Application.OpenForms.OfType(Of frmMain)().Last(Function(f) f.Visible)
    End Function

    ''' <summary>
    ''' Closes a dialog or message box (keeping its text in Messages) that no answer took within
    ''' two seconds, so that a broken feature fails its test instead of hanging the run.
    ''' </summary>
    Public Function StartWatchdog() As Timer
        Dim Seen As New Dictionary(Of Form, Date)
        Dim Tmr As New Timer With {.Interval = 250}
        AddHandler Tmr.Tick,
            Sub()
                For Each F As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.Modal).ToList()
                    If Not Seen.ContainsKey(F) Then Seen(F) = Now
                    If (Now - Seen(F)).TotalSeconds < 2 Then Continue For
                    Seen.Remove(F)
                    If F.GetType.Name = "MessageBoxForm" Then
                        Messages.Add(CStr(F.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)))
                        F.Controls.OfType(Of Button)().First().PerformClick()
                    Else
                        F.Close()
                    End If
                Next
            End Sub
        Tmr.Start()
        Return Tmr
    End Function

    ''' <summary>Drops the answers that no form took, so that none answers the next test's dialog.</summary>
    Public Sub DropAnswers()
        For Each Tmr As Timer In Pending
            Tmr.Dispose()
        Next
        Pending.Clear()
    End Sub

    ''' <summary>Runs the friend or private member Name of an object, such as a form's click handler.</summary>
    Public Function Invoke(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        Return Target.GetType.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(Target, Args)
    End Function

End Module

''' <summary>A test class whose tests may open dialogs: guarded by the watchdog, answers dropped at the end.</summary>
Public MustInherit Class DialogTest
    Implements IDisposable

    Private ReadOnly Watchdog As Timer = StartWatchdog()

    Public Sub Dispose() Implements IDisposable.Dispose
        Watchdog.Dispose()
        DropAnswers()
    End Sub

End Class
