''' <summary>
''' Runs test code on one long-lived thread, where the program's default form instances (which
''' are kept per thread) live and the modal dialogs run their message loops.
''' </summary>
Friend Module UI
    Private ReadOnly Work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Worker As Threading.Thread = StartWorker()

    Private Function StartWorker() As Threading.Thread
        Dim t As New Threading.Thread(Sub()
                                          For Each a As Action In Work.GetConsumingEnumerable()
                                              a()
                                          Next
                                      End Sub)
        t.IsBackground = True
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Public Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Using done As New Threading.ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' The program's main form, shown (so loaded), with a site and histology entered.
    ''' </summary>
    Public Function Main(ByVal site As String, ByVal histology As String) As CSMain
        Dim form As CSMain = proCSSAPICalls.My.MyProject.Forms.CSMain
        form.Show()
        form.txtSite.Text = site
        form.txtHistology.Text = histology
        Return form
    End Function

    ''' <summary>
    ''' Raises an event of a control the way the control itself does, through its On... method.
    ''' </summary>
    Public Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
    End Sub

    ''' <summary>
    ''' Double-clicks a field of the main form to open its lookup, answering the dialogs that it
    ''' opens with the steps (see Dialogs). Gives the dialogs seen.
    ''' </summary>
    Public Function OpenLookup(ByVal field As TextBox, ByVal ParamArray steps() As Action(Of Form)) As List(Of String)
        Using d As New Dialogs(steps)
            Raise(field, "OnDoubleClick", EventArgs.Empty)
            Return d.Seen
        End Using
    End Function

    ''' <summary>
    ''' Picks a row of the open lookup the way a user does: makes it current and presses Enter.
    ''' </summary>
    Public Sub Pick(ByVal lookup As CSLookup, ByVal row As Integer)
        lookup.tblCSLookup.CurrentCell = lookup.tblCSLookup.Item(0, row)
        Raise(lookup.tblCSLookup, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' Answers the InputBox that is open: types the answer and presses OK. Gives the text it had.
    ''' </summary>
    Public Function Answer(ByVal box As Form, ByVal value As String) As String
        Dim field As TextBox = box.Controls.OfType(Of TextBox).Single()
        Answer = field.Text
        field.Text = value
        CType(box.AcceptButton, Button).PerformClick()
    End Function
End Module

''' <summary>
''' Answers the modal dialogs that the code under test opens: each newly shown one gets the next
''' step, run after the timer's tick so that a step may open a dialog itself; once the steps run
''' out, a new dialog is closed. Seen lists each dialog as "caption: message".
''' </summary>
Friend Class Dialogs
    Implements IDisposable
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly Steps As New Queue(Of Action(Of Form))
    Private ReadOnly Handled As New HashSet(Of Form)
    Private WithEvents Ticker As New Timer With {.Interval = 50}

    Public Sub New(ByVal ParamArray steps() As Action(Of Form))
        Array.ForEach(steps, AddressOf Me.Steps.Enqueue)
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        Handled.RemoveWhere(Function(f) Not f.Visible)
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.Modal AndAlso Not Handled.Contains(f) Then
                Dim message As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                Seen.Add(f.Text & ": " & If(message Is Nothing, "", message.GetValue(f)))
                Handled.Add(f)
                f.BeginInvoke(If(Steps.Count > 0, Steps.Dequeue(), Sub(d As Form) d.Close()), f)
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub
End Class
