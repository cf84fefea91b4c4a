Imports System.Data.SqlServerCe
Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program as its user starts it, once for the test run: a fresh copy of the shipped data file, brought to the
''' current version by the login form's own load and signed in as ADMIN through its own Login button, so that the
''' main window is open. Tests that use it belong to the "Program" collection.
''' </summary>
Public Class ProgramFixture
    Public ReadOnly Dashboard As DashboardForm
    ''' <summary>Errors that reached the program's window loop, which the program's own handler takes in silence.</summary>
    Public Shared ReadOnly Errors As New List(Of Exception)

    Public Sub New()
        AddHandler Application.ThreadException, Sub(sender, e) Errors.Add(e.Exception)
        ' Once the program's application object is made, its unhandled-error handler (a hidden body) takes the window
        ' loop's errors and ends the program; here they are kept and the program goes on.
        Dim app = CType(GetType(DashboardForm).Assembly.GetType("My.MyProject").GetProperty("Application", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), ApplicationServices.WindowsFormsApplicationBase)
        AddHandler app.UnhandledException, Sub(sender, e)
                                               Errors.Add(e.Exception)
                                               e.ExitApplication = False
                                           End Sub
        Dim dir = AppDomain.CurrentDomain.BaseDirectory
        File.Copy(Path.Combine(dir, "SampleDB", "COMP.db"), Path.Combine(dir, "DATA", "COMP001.db"), True)
        Using New Dialogs()
            SignIn()
        End Using
        Dashboard = My.Forms.DashboardForm
        ' The tests read bills in the print preview window and save without confirmation messages: the data file is
        ' given these two settings (DirectPrint = 1 is "Print preview" ticked), read again as the settings window reads
        ' them after a save.
        Scalar("Update AppSettings set DirectPrint = 1")
        Scalar("Insert into AppConfig (ConfigType, ConfigValue) values ('SHOW CONFIRMATION', 'NO')")
        Dashboard.LoadSettings()
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

''' <summary>
''' Answers the message boxes that the program shows while it is alive: the button whose text is the answer (Yes, OK,
''' No, ...) where the box has one, else the first. Keeps each box's title and text in Shown.
''' </summary>
Public Class Dialogs
    Implements IDisposable
    Public ReadOnly Shown As New List(Of String)
    Public Answer As String
    ''' <summary>Acts on a program window shown modally while the test waits (a payment dialog, a picker).</summary>
    Public OnDialog As Action(Of Form)
    Private ReadOnly ticker As New Timer With {.Interval = 50}
    Private ReadOnly seen As New HashSet(Of Form)

    Public Sub New(Optional answer As String = "Yes")
        Me.Answer = answer
        AddHandler ticker.Tick, AddressOf AnswerOpenBoxes
        ticker.Start()
    End Sub

    Private Sub AnswerOpenBoxes(sender As Object, e As EventArgs)
        KeepFromFinalizer()
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Dim text = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(box)
            If seen.Add(box) Then Shown.Add(box.Text & ": " & CStr(text))
            Dim buttons = box.Controls.OfType(Of Button)().ToList()
            Dim chosen = If(buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = Answer), buttons.FirstOrDefault())
            Dim answerBox As Action = Sub()
                                          If box.IsDisposed Then Return
                                          If chosen IsNot Nothing Then chosen.PerformClick() Else box.Close()
                                      End Sub
            ' A box that a worker shows runs on the worker's thread and is answered there: Mono's window driver stalls
            ' when one thread acts on another's window, and its drawing libraries are not safe on two threads at once,
            ' so this thread draws nothing until the box has closed.
            If box.InvokeRequired Then
                box.BeginInvoke(answerBox)
                Dim until = DateTime.Now.AddSeconds(2)
                Do While box.Visible AndAlso Not box.IsDisposed AndAlso DateTime.Now < until
                    Threading.Thread.Sleep(10)
                Loop
            Else
                answerBox()
            End If
        Next
        If OnDialog IsNot Nothing Then
            For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.GetType().Name <> "MessageBoxForm").ToList()
                OnDialog(dialog)
            Next
        End If
    End Sub

    ''' <summary>Runs the program's pending window messages, so that timers and shown forms get their turn.</summary>
    Public Shared Sub Pump(Optional milliseconds As Integer = 200)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            KeepFromFinalizer()
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < until
    End Sub

    ''' <summary>
    ''' Under Mono the finalizer of a window that the program shows and never disposes detaches it from its owner on the
    ''' finalizer thread, which fails there and ends the test run; the windows seen open are left to the collector alone.
    ''' </summary>
    Private Shared Sub KeepFromFinalizer()
        For Each f As Form In Application.OpenForms
            GC.SuppressFinalize(f)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Stop()
        ticker.Dispose()
    End Sub
End Class

''' <summary>Helpers that the test classes share: the data file read and written with values as @p0, @p1, ...; every control of a window.</summary>
Public Module TestSupport
    Public Function Scalar(sql As String, ParamArray values As Object()) As Object
        Using con As New SqlCeConnection(BillingData.GetConnectionString()), cmd As New SqlCeCommand(sql, con)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            con.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Calls a form's or control's own method by name, as its event or menu would.</summary>
    Public Function Run(target As Object, name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(target, args)
    End Function

    ''' <summary>Raises a control's event the way a user's click or key does (its On... method for these arguments).</summary>
    Public Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>Signs in as ADMIN through the login form's own Login button.</summary>
    Public Sub SignIn()
        Dim login = My.Forms.DatabaseUpgradeForm
        login.Show()
        login.UserNameTextBox.Text = "ADMIN"
        login.PasswordTextBox.Text = "admin"
        login.LoginButton.PerformClick()
    End Sub

    ''' <summary>The text of a PDF file, as pdftotext reads it.</summary>
    Public Function PdfText(file As String) As String
        Using p = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", """" & file & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return p.StandardOutput.ReadToEnd()
        End Using
    End Function

    ''' <summary>Runs the window loop until the condition holds, five seconds at most, and checks that it holds.</summary>
    Public Sub WaitFor(condition As Func(Of Boolean))
        Dim until = DateTime.Now.AddSeconds(5)
        While Not condition() AndAlso DateTime.Now < until
            Dialogs.Pump(50)
        End While
        Assert.True(condition())
    End Sub

    ''' <summary>Runs the window loop until no background worker of the form is busy, and checks that none is.</summary>
    Public Sub WaitForLoads(f As Form)
        Dim workers = f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(ComponentModel.BackgroundWorker))
        WaitFor(Function() workers.All(Function(x) x.GetValue(f) Is Nothing OrElse Not CType(x.GetValue(f), ComponentModel.BackgroundWorker).IsBusy))
    End Sub

    ''' <summary>Closes a form once its grid loads are done, as a user does, and checks that it closed without an error.</summary>
    Public Sub Shut(f As Form)
        Dim errors = ProgramFixture.Errors.Count
        WaitForLoads(f)
        f.Close()
        Dialogs.Pump(50)
        Assert.True(ProgramFixture.Errors.Count = errors, String.Join(" | ", ProgramFixture.Errors.Skip(errors)))
        Assert.False(f.Visible, f.Name & " stays open")
    End Sub

    ''' <summary>
    ''' Closes the list with a name typed while its load waits on another writer of the data file, answering Yes to leave,
    ''' then No when the close is retried at the load's end: the list must stay open and enabled, its load shown. Gives
    ''' what went wrong, or nothing; closes the list.
    ''' </summary>
    Public Function KeptOpenShowsItsList(f As Form, reload As Action, name As TextBox, loading As Control, worker As ComponentModel.BackgroundWorker) As String
        WaitFor(Function() Not worker.IsBusy)
        Using dlg As New Dialogs("Yes")
            Using writer As New SqlCeConnection(BillingData.GetConnectionString()), lock As New SqlCeCommand("BEGIN EXCLUSIVE", writer)
                writer.Open()
                lock.ExecuteNonQuery()
                reload()
                name.Text = "Typed"
                f.Close()
                If Not f.Visible OrElse Not worker.IsBusy Then Return f.Name & ": closed at once " & String.Join(" | ", dlg.Shown)
                dlg.Answer = "No"
            End Using
            Try
                WaitFor(Function() Not worker.IsBusy)
                Dialogs.Pump(200)
                If f.Visible AndAlso f.Enabled AndAlso Not loading.Visible Then Return ""
                Return f.Name & ": open " & f.Visible & ", enabled " & f.Enabled & ", loading " & loading.Visible & " " & String.Join(" | ", dlg.Shown)
            Finally
                name.Text = ""
                Shut(f)
            End Try
        End Using
    End Function

    ''' <summary>Opens the list from its menu item with its table set aside, as its query then fails, and closes it; gives
    ''' "" when the list says so without an error of the program.</summary>
    Public Function UnreadList(item As ToolStripMenuItem, form As Func(Of Form), table As String) As String
        Dim errors = ProgramFixture.Errors.Count
        Using dlg As New Dialogs("OK")
            Scalar("ALTER TABLE " & table & " RENAME TO " & table & "Aside")
            Try
                item.PerformClick()
                Dialogs.Pump(100)
                WaitForLoads(form())
                Dialogs.Pump(200)
            Finally
                Scalar("ALTER TABLE " & table & "Aside RENAME TO " & table)
            End Try
            Dim result = If(dlg.Shown.Any(Function(m) m.Contains("Something Wrong")) AndAlso ProgramFixture.Errors.Count = errors, "", table & ": " & String.Join(" | ", dlg.Shown.Concat(ProgramFixture.Errors.Skip(errors).Select(Function(e) e.Message))))
            form().Close()
            Dialogs.Pump(50)
            Return result
        End Using
    End Function

    ''' <summary>Shows each list over the main window and closes it at once, while its list still loads: the form must stay
    ''' until the load ends and then close, with no error in the window loop.</summary>
    Public Sub AssertClosesWhenTheLoadEnds(ParamArray lists As Func(Of Form)())
        Dim errors = ProgramFixture.Errors.Count
        For Each newList In lists
            Dim f = newList()
            f.Show(My.Forms.DashboardForm)
            f.Close()
            Assert.False(f.IsDisposed, f.Name & " disposed while its list loads")
            Dim until = Now.AddSeconds(15)
            Do Until f.IsDisposed OrElse Now > until
                Dialogs.Pump(50)
            Loop
            Assert.True(f.IsDisposed AndAlso ProgramFixture.Errors.Count = errors, f.Name & ": " & String.Join(" | ", ProgramFixture.Errors.Skip(errors)))
        Next
    End Sub

    ''' <summary>Answers each passcode window that the dialogs see: with the code, or with firstOnly only the first window,
    ''' each later one being closed; with no code every window is closed. Gives the windows seen.</summary>
    Public Function AnswerPasscodes(dlg As Dialogs, code As String, Optional firstOnly As Boolean = False) As HashSet(Of Form)
        Dim asked As New HashSet(Of Form)
        dlg.OnDialog = Sub(f)
                           If TypeOf f Is PasscodeForm AndAlso asked.Add(f) Then
                               Dim answer = code <> "" AndAlso (Not firstOnly OrElse asked.Count = 1)
                               f.BeginInvoke(Sub()
                                                 If answer Then
                                                     CType(f, PasscodeForm).PasscodeBox.Text = code
                                                     CType(f, PasscodeForm).SubmitButton.PerformClick()
                                                 Else
                                                     f.Close()
                                                 End If
                                             End Sub)
                           End If
                       End Sub
        Return asked
    End Function

    ''' <summary>
    ''' Shows the list, ticks the row that shows the key (in the column, or in any cell when none is given) and runs the
    ''' list's bulk delete link with the approval code set as given: the first passcode window is answered with it (when
    ''' there is one), each later one cancelled; then closes the list once its workers are idle. Gives what went wrong, or
    ''' nothing when the passcode was asked once (never with no code), the query of rows left gives 0 for the key, the
    ''' success message counts one and the list closed with no error in the window loop.
    ''' </summary>
    Public Function BulkDelete(Of T As Form)(list As T, grid As Func(Of T, DataGridView), key As String, link As String, left As String, Optional column As Integer = -1, Optional code As String = "4321") As String
        Dim approval = My.Forms.DashboardForm.ApprovalCode
        Dim errors = ProgramFixture.Errors.Count
        Using dlg As New Dialogs("Yes")
            Try
                My.Forms.DashboardForm.ApprovalCode = code
                Dim asked = AnswerPasscodes(dlg, code, True)
                list.Show(My.Forms.DashboardForm)
                Dim row As DataGridViewRow = Nothing
                Dim until = Now.AddSeconds(10)
                Do While row Is Nothing AndAlso Now < until
                    Dialogs.Pump(100)
                    row = grid(list).Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) r.Cells.Cast(Of DataGridViewCell)().Any(Function(c) (column < 0 OrElse c.ColumnIndex = column) AndAlso Convert.ToString(c.Value) = key))
                Loop
                If row Is Nothing Then Return list.Name & ": no row shows " & key
                row.Cells(0).Value = True
                grid(list).CurrentCell = row.Cells.Cast(Of DataGridViewCell)().First(Function(c) c.ColumnIndex > 0 AndAlso c.Visible)
                Run(list, link, list, New LinkLabelLinkClickedEventArgs(Nothing))
                Dialogs.Pump(300)
                Dim success = dlg.Shown.Where(Function(s) s.IndexOf("deleted successfully", StringComparison.OrdinalIgnoreCase) >= 0).ToList()
                Dim remaining = CInt(Scalar(left, key))
                Dim workers = list.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(ComponentModel.BackgroundWorker))
                until = Now.AddSeconds(15)
                Do Until workers.All(Function(x) x.GetValue(list) Is Nothing OrElse Not CType(x.GetValue(list), ComponentModel.BackgroundWorker).IsBusy) OrElse Now > until
                    Dialogs.Pump(50)
                Loop
                list.Close()
                Dialogs.Pump(50)
                If asked.Count = If(code = "", 0, 1) AndAlso remaining = 0 AndAlso success.Count = 1 AndAlso success(0).StartsWith("Success: 1 ") AndAlso Not list.Visible AndAlso ProgramFixture.Errors.Count = errors Then Return ""
                Return list.Name & " (passcode '" & code & "'): passcode asked " & asked.Count & " time(s), rows left " & remaining & ", open " & list.Visible & ", " & String.Join(" | ", dlg.Shown.Concat(ProgramFixture.Errors.Skip(errors).Select(Function(e) e.Message)))
            Finally
                My.Forms.DashboardForm.ApprovalCode = approval
            End Try
        End Using
    End Function

    Public Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function
End Module
