Imports System.Collections.Concurrent
Imports System.IO
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports [Shared]

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test on one window thread, behind the program's own start checks: the start module's
''' setup first, then the file paths that Start sets once its checks pass. Every modal box the
''' program opens (MsgBox, ShowDialog) is handed to the answers the test queued, or closed with
''' Cancel and counted as unexpected, so a test never hangs on it. The program's own message panel
''' (CloseMessagePanel) is answered the same way, by tapping one of its buttons.
''' </summary>
Public Module TestHost

    Private _work As BlockingCollection(Of Action)
    Private _thread As Thread
    Private ReadOnly _answers As New Queue(Of Action(Of Form))
    Private ReadOnly _handled As New List(Of Form)
    Private ReadOnly _stubborn As New Dictionary(Of Form, Integer)
    Private ReadOnly _panelAnswers As New Queue(Of Integer)
    Private _panelAnswered As Control

    ''' <summary>Titles and texts of the modal boxes seen during the current run.</summary>
    Public ReadOnly Dialogs As New List(Of String)
    ''' <summary>The texts of the message panels answered during the current run.</summary>
    Public ReadOnly Panels As New List(Of String)
    ''' <summary>Modal boxes and message panels that came with no answer queued.</summary>
    Public Unexpected As Integer
    ''' <summary>A folder of its own for each run.</summary>
    Public Folder As String

    Public Sub Run(ByVal body As Action, Optional ByVal timeoutMs As Integer = 60000)
        If _thread Is Nothing Then
            _work = New BlockingCollection(Of Action)
            _thread = New Thread(AddressOf Loop_) With {.IsBackground = True}
            _thread.SetApartmentState(ApartmentState.STA)
            _thread.Start(_work)
        End If
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim
        _work.Add(Sub()
                      Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                      AddHandler timer.Tick, AddressOf AnswerDialogs
                      Try
                          Prepare()
                          timer.Start()
                          body()
                      Catch ex As Exception
                          failure = ExceptionDispatchInfo.Capture(ex)
                      Finally
                          timer.Dispose()
                          For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                              f.Dispose()
                          Next
                          done.Set()
                      End Try
                  End Sub)
        If Not done.Wait(timeoutMs) Then
            ' The window thread is stuck: the next test gets a fresh one.
            _work.CompleteAdding()
            _thread = Nothing
            Throw New TimeoutException("The test did not finish within " & timeoutMs & " ms.")
        End If
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>The next modal box is handed to answer, which must close it.</summary>
    Public Sub Answer(ByVal answer As Action(Of Form))
        _answers.Enqueue(answer)
    End Sub

    ''' <summary>The next modal box is closed with this result (a MsgBox answer).</summary>
    Public Sub Answer(ByVal result As DialogResult)
        _answers.Enqueue(Sub(f) f.DialogResult = result)
    End Sub

    ''' <summary>
    ''' The next message panel is answered with result, 6 (Yes), 7 (No) or 2 (Cancel), by tapping
    ''' its first, second or third button from the left.
    ''' </summary>
    Public Sub AnswerPanel(ByVal result As Integer)
        _panelAnswers.Enqueue(result)
    End Sub

    ''' <summary>Lets the window thread handle what is pending (timers, queued events).</summary>
    Public Sub Pump(Optional ByVal ms As Integer = 200)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Now < until
    End Sub

    Private Sub Loop_(ByVal work As Object)
        For Each item As Action In CType(work, BlockingCollection(Of Action)).GetConsumingEnumerable()
            item()
        Next
    End Sub

    Private Sub Prepare()
        _answers.Clear()
        _handled.Clear()
        _stubborn.Clear()
        _panelAnswers.Clear()
        _panelAnswered = Nothing
        Dialogs.Clear()
        Panels.Clear()
        Unexpected = 0
        Folder = Path.Combine(Path.GetTempPath(), "app-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        ' A fresh start: every shared field back to its starting value, then the start's setup.
        For Each field In GetType(SharedState).GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static)
            If Not field.IsLiteral AndAlso Not field.IsInitOnly Then
                field.SetValue(Nothing, If(field.FieldType.IsValueType, Activator.CreateInstance(field.FieldType), Nothing))
            End If
        Next
        EvraNo.Program.Setup()
        ' What Start sets once its checks pass.
        SharedState.intPixelFactor = 1
        SharedState.intRecoveryTimer = 120000
        SharedState.strBestandOrg = Path.Combine(Folder, "org.xml")
        SharedState.strBestandDec = Path.Combine(Folder, "dec.xml")
        SharedState.strBestandEnc = Path.Combine(Folder, "enc.xml")
        SharedState.strB2SOrg = Path.Combine(Folder, "b2sorg.xml")
        SharedState.strB2SDec = Path.Combine(Folder, "b2sdec.xml")
        SharedState.strB2SEnc = Path.Combine(Folder, "b2senc.xml")
    End Sub

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        AnswerMessagePanel()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso f.Visible AndAlso _handled.Contains(f) AndAlso _answers.Count = 0 Then
                ' Answered but still open (its Closing refused): count ticks, then, after 10 s, close it for good.
                _stubborn(f) = If(_stubborn.ContainsKey(f), _stubborn(f) + 1, 1)
                If _stubborn(f) > 200 Then
                    Unexpected += 1
                    _stubborn.Remove(f)
                    f.Dispose()
                End If
            End If
            If f.Modal AndAlso f.Visible AndAlso Not _handled.Contains(f) Then
                _handled.Add(f)
                ' Mono's message box keeps its text in a field of its own.
                Dim message = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Dialogs.Add(f.Text & ": " & If(message IsNot Nothing, CStr(message.GetValue(f)), String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text))))
                If _answers.Count > 0 Then
                    _answers.Dequeue()(f)
                Else
                    Unexpected += 1
                    f.DialogResult = DialogResult.Cancel
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Taps a button of the panel the program holds as its message panel, once it shows buttons:
    ''' the one the test queued, or with none queued the last (Cancel, or No), counted as unexpected.
    ''' A panel that shows no buttons (or not the one queued) is left to the test's timeout.
    ''' </summary>
    Private Sub AnswerMessagePanel()
        Dim panel As Control = SharedState.MessagePanel
        If panel Is Nothing OrElse panel Is _panelAnswered OrElse panel.IsDisposed OrElse panel.Parent Is Nothing Then Exit Sub
        ' On a screen a test drives without showing it nothing is visible: there the buttons it holds count.
        Dim buttons = panel.Controls.OfType(Of Button)().Where(Function(b) b.Visible OrElse Not panel.Parent.Visible).OrderBy(Function(b) b.Left).ToList()
        If buttons.Count = 0 Then Exit Sub
        Dim button As Button = buttons.Last()
        If _panelAnswers.Count > 0 Then
            Dim result = _panelAnswers.Peek()
            button = buttons.ElementAtOrDefault(If(result = 6, 0, If(result = 7, 1, 2)))
            If button Is Nothing Then Exit Sub
            _panelAnswers.Dequeue()
        Else
            Unexpected += 1
        End If
        _panelAnswered = panel
        Panels.Add(String.Join(" ", panel.Controls.Cast(Of Control).Select(Function(c) c.Text)))
        ' The button's own Click, as a tap raises it (PerformClick refuses on a screen not shown).
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(button, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Taps the smell box of the groundwater readings (EntryForm2), on a gauge tube of its own, the
    ''' way a user does: its GotFocus leaves the shared SIP flag (blnLocalSIPChanged) set, and
    ''' nothing clears it again, so every screen opened afterwards sees it set.
    ''' </summary>
    Public Sub TapTheSmellBox()
        Dim proj As New EvraNo.B2B6DataProject With {.ID = 99}
        Dim drilling As New EvraNo.B2B6DataProjectSIKB2000Drilling With {.ID = 1, .DrillingName = "B1", .HandheldEditLock = "False"}
        proj.AddSIKB2000Drilling(drilling, False)
        Dim tube As New EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTube With {.ID = 1}
        drilling.AddGaugeTube(tube, False)
        tube.AddGroundWaterSample(New EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample With {.ID = 1}, False)
        ' The colour and deviation the readings remember from an earlier sample.
        SharedState.strKleurGrondwater = "bruin"
        SharedState.strAfwijkingGrondwater = "olie"
        Dim readings As New EvraNo.EntryForm2 With {.curProject = proj, .curDrilling = drilling, .curGaugetube = tube, .intcurGWMID = 1}
        readings.Show()
        readings.odorTextBox.Focus()
        readings.Hide()
        Assert.True(SharedState.blnLocalSIPChanged)
    End Sub

End Module
