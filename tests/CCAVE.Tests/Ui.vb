Imports System.Collections.Concurrent
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test bodies on one user-interface thread and answers the modal dialogs that open
''' there, one queued answer a dialog, as a user would.
''' </summary>
Public Module Ui
    ''' <summary>
    ''' Work items run one at a time on the UI thread, in the order Run adds them.
    ''' </summary>
    Private ReadOnly mWork As New BlockingCollection(Of Action)
    ''' <summary>
    ''' Answers are used first in, first out, one for each modal dialog. It is only touched on the
    ''' UI thread, from Run's work item and from Tick.
    ''' </summary>
    Private ReadOnly mAnswers As New Queue(Of Action(Of Form))
    ''' <summary>
    ''' A dialog stays open over many ticks, so each one is recorded here and answered only on its
    ''' first sighting.
    ''' </summary>
    Private ReadOnly mAnswered As New HashSet(Of Form)
    Private mThread As Thread
    Private mTimer As Windows.Forms.Timer
    ''' <summary>
    ''' Each entry is a dialog's type name and caption, plus "UNANSWERED" for any dialog that found
    ''' no queued answer; failure messages include it.
    ''' </summary>
    Public Seen As New List(Of String)

    ''' <summary>Runs body on the UI thread and rethrows what it throws.</summary>
    Public Sub Run(ByVal body As Action)
        ' A single STA background thread is started on first use and shared by every test. Its
        ' state is shared, which is why test parallelisation is turned off.
        If mThread Is Nothing Then
            mThread = New Thread(AddressOf Loop_)
            mThread.SetApartmentState(ApartmentState.STA)
            mThread.IsBackground = True
            mThread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim(False)
        mWork.Add(Sub()
                      Try
                          ' Answers and the dialog log left by the previous test are cleared
                          ' before the body runs.
                          mAnswers.Clear()
                          Seen.Clear()
                          body()
                          ' Leftover answers mean fewer dialogs opened than the test expected.
                          Assert.True(mAnswers.Count = 0, "unused dialog answers: " & mAnswers.Count)
                          Assert.DoesNotContain("UNANSWERED", Seen)
                      Catch ex As Exception
                          failure = ex
                          For Each frm As Form In Application.OpenForms
                              ' On failure, the main form's event text is printed to help trace
                              ' the game state.
                              If TypeOf frm Is frmMain Then Console.WriteLine(frm.Controls.Find("rtxtEvent", True)(0).Text)
                          Next
                      Finally
                          ' OpenForms is copied first because disposing a form removes it from
                          ' that collection during the loop.
                          For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                              frm.Dispose()
                          Next
                          done.Set()
                      End Try
                  End Sub)
        ' If the body blocks, for example in a dialog that never closes, the caller gets a timeout
        ' listing the dialogs seen so far.
        If Not done.Wait(TimeSpan.FromSeconds(120)) Then Throw New TimeoutException("UI test hung; dialogs: " & String.Join(", ", Seen))
        If failure IsNot Nothing Then Throw New Exception(failure.Message & " [dialogs: " & String.Join(", ", Seen) & "]", failure)
    End Sub

    Private Sub Loop_()
        ' The working directory is set to the test output folder so that relative file paths used
        ' by the game resolve there.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        ' This WinForms timer fires only while a message loop runs on this thread. A modal
        ' dialog's loop counts, so Tick runs while the body waits on that dialog.
        mTimer = New Windows.Forms.Timer With {.Interval = 40}
        AddHandler mTimer.Tick, AddressOf Tick
        mTimer.Start()
        ' This blocks between tests and never ends, because the collection is never marked
        ' complete.
        For Each work In mWork.GetConsumingEnumerable()
            work()
        Next
    End Sub

    ''' <summary>Queues the answer to the next modal dialog that opens.</summary>
    Public Sub Answer(ByVal handler As Action(Of Form))
        mAnswers.Enqueue(handler)
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each frm As Form In Application.OpenForms
            ' Only the first visible modal form not yet answered is handled on each tick.
            If frm.Modal AndAlso frm.Visible AndAlso Not mAnswered.Contains(frm) Then
                mAnswered.Add(frm)
                Seen.Add(frm.GetType().Name & ":" & frm.Text)
                If mAnswers.Count = 0 Then
                    Seen.Add("UNANSWERED")
                    ' With no answer left, the dialog is logged and disposed so the test can go on
                    ' and then fail in Run.
                    frm.Dispose()
                Else
                    Dim handler = mAnswers.Dequeue()
                    ' BeginInvoke defers the handler until after Tick has left its loop over
                    ' OpenForms, because the handler may close or open forms.
                    frm.BeginInvoke(Sub() handler(frm))
                End If
                Exit For
            End If
        Next
    End Sub

    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        ' The search is recursive and takes the first match; if no control has that name, indexing
        ' the empty result throws.
        Return DirectCast(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Clicks the button whose text, without its access key, starts with caption.</summary>
    Public Sub Click(ByVal parent As Control, ByVal caption As String)
        For Each c As Control In All(parent)
            ' Ampersands are removed and the prefix is compared ignoring case, so "1. NEW" matches
            ' "1. &New...". The first match in depth-first order is the one clicked.
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "").StartsWith(caption, StringComparison.OrdinalIgnoreCase) Then
                DirectCast(c, Button).PerformClick()
                Exit Sub
            End If
        Next
        Throw New InvalidOperationException("no button " & caption & " on " & parent.Text)
    End Sub

    ''' <summary>
    ''' Yields every descendant of parent, each control before its children, depth first.
    ''' </summary>
    Public Iterator Function All(ByVal parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each d In All(c)
                Yield d
            Next
        Next
    End Function
End Module
