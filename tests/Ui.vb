Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program on one UI thread, since My.Forms keeps its default instances per thread, and
''' answers the modal windows it opens: each message box is read into Messages and closed, each other
''' modal window gets the next queued answer, and is closed if that answer fails.
''' </summary>
Friend Module Ui
    Friend ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly answered As New List(Of Form)
    Private ReadOnly errors As New List(Of Exception)
    Private ReadOnly work As New BlockingCollection(Of Action)

    Sub New()
        Dim uiThread As New Thread(
            Sub()
                AddHandler Application.ThreadException, Sub(s, e) errors.Add(e.Exception)
                Dim watcher As New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
                AddHandler watcher.Tick, AddressOf Watch
                For Each action As Action In work.GetConsumingEnumerable()
                    action()
                Next
            End Sub)
        uiThread.IsBackground = True
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.Start()
    End Sub

    ''' <summary>
    ''' Runs a test's steps on the UI thread and rethrows what failed there, in a handler too.
    ''' </summary>
    Friend Sub Run(ByVal steps As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             steps()
                             If errors.Count > 0 Then failure = errors(0)
                         Catch ex As Exception
                             failure = ex
                         End Try
                         errors.Clear()
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Friend Sub Answer(ByVal handler As Action(Of Form))
        answers.Enqueue(handler)
    End Sub

    ''' <summary>
    ''' Answers the next file dialog as a user would: the path typed as the file name, then Save or Open.
    ''' </summary>
    Friend Sub AnswerFile(ByVal path As String)
        Answer(Sub(dialog)
                   dialog.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) c.Top).First().Text = path
                   dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
               End Sub)
    End Sub

    ''' <summary>
    ''' A click on a cell's content, as the grid reports it.
    ''' </summary>
    Friend Sub ClickCell(ByVal grid As DataGridView, ByVal column As Integer, ByVal row As Integer)
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(column, row)})
    End Sub

    Private Sub Watch(ByVal sender As Object, ByVal e As EventArgs)
        answered.RemoveAll(Function(f) Not f.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal OrElse Not f.Visible OrElse answered.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                answered.Add(f)
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.Close()
            ElseIf answers.Count > 0 Then
                answered.Add(f)
                Try
                    answers.Dequeue()(f)
                Catch ex As Exception
                    errors.Add(ex)
                    answered.Remove(f)
                    f.Close()
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' As after a fresh start with these cables attached: every window closed, no cable open, nothing chosen.
    ''' </summary>
    Friend Sub Restart(ParamArray cables() As SimulatedCable)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        Main.myFTDI.Close()
        Main.connected = False
        Main.activeDevice = -1
        Main.lastFile = String.Empty
        SimulatedCable.Attached.Clear()
        SimulatedCable.Attached.AddRange(cables)
        Messages.Clear()
        answers.Clear()
    End Sub

    ''' <summary>
    ''' Starts the program as its own start does and runs the steps once the main window is shown;
    ''' the window is closed after them, which ends the start.
    ''' </summary>
    Friend Sub Start(ByVal steps As Action(Of Main))
        Dim window As Main = Program.Forms.Main
        AddHandler window.Shown, Sub()
                                     Try
                                         steps(window)
                                     Finally
                                         window.Close()
                                     End Try
                                 End Sub
        Call New ElreNex.My.MyApplication().Run(New String() {})
    End Sub

    ''' <summary>
    ''' Whether the window's X11 handle takes input: under Mono it can stay disabled while Enabled is True.
    ''' </summary>
    Friend Function TakesInput(ByVal window As Form) As Boolean
        Dim xplat As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
        Return CBool(xplat.GetMethod("IsEnabled", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, {window.Handle}))
    End Function

    Friend Function Model4000Cable() As SimulatedCable
        Return New SimulatedCable("Model 4000 MultiRecord", "PN400001")
    End Function

    ''' <summary>
    ''' Starts the main window and picks the first instrument, as a user would.
    ''' </summary>
    Friend Function Connect(ParamArray cables() As SimulatedCable) As Main
        Restart(cables)
        Dim window As Main = Program.Forms.Main
        window.Show()
        window.cbInstruments.SelectedIndex = 0
        Return window
    End Function
End Module
