Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Test support: a fresh database made from the schema that ships in src, and a driver that answers the
''' program's modal dialogs (message boxes and input boxes) the way a user would.
''' </summary>
Public Module TestSupport

    ''' <summary>Makes a fresh database from the shipped schema and points My.Settings at it.</summary>
    Public Function FreshDatabase() As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "vc1xxcdb-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim file As String = IO.Path.Combine(folder, "VC1xxCDB.sdf")
        Dim info As New ProcessStartInfo("sqlite3", """" & file & """") With {.RedirectStandardInput = True, .UseShellExecute = False}
        Using p As Process = Process.Start(info)
            p.StandardInput.Write(IO.File.ReadAllText(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(DialogDriver).Assembly.Location), "VC1xxCDB.sql")))
            p.StandardInput.Close()
            p.WaitForExit()
        End Using
        VC1xxCDB.My.MySettings.Default.VC1xxCDBConnectionString = "Data Source=" & file & ";Password=test;Persist Security Info=False"
        Return file
    End Function

    ''' <summary>The text of a message box, or the prompt of any other dialog.</summary>
    Public Function DialogText(f As Form) As String
        Dim fi As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If fi IsNot Nothing Then Return CStr(fi.GetValue(f))
        If TypeOf f Is VC1xxCDB.frmInputBox Then Return CType(f, VC1xxCDB.frmInputBox).lblInfo.Text
        Return f.Text
    End Function

    ''' <summary>Clicks the button of a dialog whose text is the given one.</summary>
    Public Sub ClickButton(f As Form, text As String)
        For Each c As Control In f.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then CType(c, Button).PerformClick() : Return
        Next
        Throw New InvalidOperationException("no button " & text & " on " & DialogText(f))
    End Sub
End Module

''' <summary>
''' Answers modal dialogs in turn while a test runs: each answer is handed the dialog that is open. Every
''' dialog's text is kept in Shown, so a test can check what the program said.
''' </summary>
Public Class DialogDriver
    Implements IDisposable

    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly handled As New HashSet(Of Form)
    Private WithEvents tmr As New Timer With {.Interval = 50}

    Public Sub New(ParamArray replies() As Action(Of Form))
        For Each a In replies
            answers.Enqueue(a)
        Next
        tmr.Start()
    End Sub

    ''' <summary>An answer that clicks the named button.</summary>
    Public Shared Function Click(text As String) As Action(Of Form)
        Return Sub(f) ClickButton(f, text)
    End Function

    ''' <summary>An answer for frmInputBox: types the value and confirms it.</summary>
    Public Shared Function Type(value As String) As Action(Of Form)
        Return Sub(f)
                   Dim box As VC1xxCDB.frmInputBox = CType(f, VC1xxCDB.frmInputBox)
                   box.txtInput.Text = value
                   box.txtInputMasked.Text = value
                   box.cmdOK.PerformClick()
               End Sub
    End Function

    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        For Each f As Form In New ArrayList(Application.OpenForms)
            If f.Modal AndAlso f.Visible AndAlso Not handled.Contains(f) Then
                handled.Add(f)
                Shown.Add(DialogText(f))
                Try
                    If answers.Count = 0 Then
                        f.DialogResult = DialogResult.Cancel
                    Else
                        answers.Dequeue()(f)
                    End If
                Catch ex As Exception
                    ' An answer that does not fit ends the dialog, so the test fails rather than waits.
                    Shown.Add(ex.Message)
                    f.DialogResult = DialogResult.Cancel
                End Try
                Return
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
    End Sub
End Class

''' <summary>Starts the main window as the program does, on the thread's default instance.</summary>
Public Module MainWindow

    ''' <summary>
    ''' Shows My.Forms.frmMain on a fresh database, answering the first-run dialogs (the administrator's
    ''' password twice, then the licence warning), and waits until its Load has run.
    ''' </summary>
    Public Function StartFresh(Optional password As String = "secret") As VC1xxCDB.frmMain
        FreshDatabase()
        Using driver As New DialogDriver(DialogDriver.Click("OK"), DialogDriver.Type(password), DialogDriver.Type(password), DialogDriver.Click("OK"))
            Dim f As VC1xxCDB.frmMain = VC1xxCDB.My.MyProject.Forms.frmMain
            f.Show()
            Pump(500)
            Return f
        End Using
    End Function

    ''' <summary>Runs the message loop for a while, so timers and posted events are delivered.</summary>
    Public Sub Pump(milliseconds As Integer)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Date.Now < until
    End Sub

    ''' <summary>Closes the main window and drops the default instance, so the next test starts anew.</summary>
    Public Sub Close(f As VC1xxCDB.frmMain)
        f.Close()
        f.Dispose()
        VC1xxCDB.My.MyProject.Forms.frmMain = Nothing
        ' The closed window's device handler goes too, as with the end of the program.
        GetType(VC1xxCDB.VC1xx).GetField("VC1XXDataChangedEvent", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
    End Sub
End Module

''' <summary>Reaches the program's private handlers and checks, where no control event can raise them.</summary>
Public Module PrivateCalls

    ''' <summary>Calls a private method of the form by its name and returns its result.</summary>
    Public Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function
End Module
