Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports AdvancedAudioPlayer
Imports WMPLib

' The tests share the program, which closes after the last one.
<CollectionDefinition("program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramCollection), IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Finish()
    End Sub
End Class

''' <summary>
''' Starts the program as its users do (its entry point, on a thread of its own) and reaches its
''' main window on that thread; answers the modal windows a step opens; writes WAV clips.
''' </summary>
Module App
    Public form As Main
    Public ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "aaptests-" & Process.GetCurrentProcess().Id)

    Public Function Settings() As Global.AdvancedAudioPlayer.My.MySettings
        Return Global.AdvancedAudioPlayer.My.MySettings.Default
    End Function

    ' The program runs on one thread, as it does for its users, started again after each close.
    Private program As Thread
    Private ReadOnly starts As New Concurrent.BlockingCollection(Of Boolean)

    ' Closes the program at the end while the display is up: Mono fails finalizing menu text boxes after it.
    Public Sub Finish()
        Start(restart:=True, finish:=True)
        GC.Collect()
        GC.WaitForPendingFinalizers()
        starts.CompleteAdding()
        program?.Join()
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
    End Sub

    ' Starts the program unless it is running; restart closes it first.
    Public Sub Start(Optional restart As Boolean = False, Optional finish As Boolean = False)
        If restart AndAlso form IsNot Nothing AndAlso Not form.IsDisposed Then
            Run(Sub()
                    For Each menu As ToolStripMenuItem In form.MenuStrip1.Items
                        menu.HideDropDown()
                    Next
                    For Each window In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot form).ToList
                        window.Close()
                    Next
                    form.AxWindowsMediaPlayer1.Ctlcontrols.stop()
                    form.ToolStripTextBox1.Dispose()
                    form.Close()
                End Sub, {"No"})
        End If
        If finish OrElse (form IsNot Nothing AndAlso Not form.IsDisposed) Then Exit Sub
        Directory.CreateDirectory(folder)
        If program Is Nothing Then
            program = New Thread(Sub()
                                     For Each go In starts.GetConsumingEnumerable()
                                         Try
                                             GetType(Main).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
                                         Catch ex As TargetInvocationException
                                             Console.WriteLine(ex.InnerException)
                                         End Try
                                     Next
                                 End Sub) With {.IsBackground = True}
            program.SetApartmentState(ApartmentState.STA)
            program.Start()
        End If
        starts.Add(True)
        form = Nothing
        While form Is Nothing OrElse Not form.IsHandleCreated
            Thread.Sleep(20)
            form = Application.OpenForms.OfType(Of Main).FirstOrDefault(Function(f) Not f.IsDisposed)
        End While
        Ui(Sub() Wait(5000, Function() form.Visible))
    End Sub

    ' Restarts the program with the default settings and rows for clips c0, c1... of these lengths (s).
    Public Sub Fresh(ParamArray lengths As Double())
        For Each setting As Configuration.SettingsProperty In Settings.Properties
            Settings(setting.Name) = ComponentModel.TypeDescriptor.GetConverter(setting.PropertyType).ConvertFromInvariantString(setting.DefaultValue)
        Next
        Start(restart:=True)
        Ui(Sub()
               For i = 0 To lengths.Length - 1
                   form.addfile(Wav("c" & i, lengths(i)), Nothing, 0, "Default", "", lengths(i), 0, 0, lengths(i), 0, New Object(,) {{-1}, {0}, {""}}, False, 100, "")
               Next
           End Sub)
    End Sub

    ' Runs action on the program's thread (Mono's Invoke sometimes runs it on the caller's).
    Public Sub Ui(action As Action)
        If Thread.CurrentThread Is program Then action() Else form.EndInvoke(form.BeginInvoke(action))
    End Sub

    Public Function Row(index As Integer) As ListViewItem
        Return form.ListView1.Items(index)
    End Function

    Public Function Names() As String()
        Return form.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray
    End Function

    ' A row's group, texts and tags in one line.
    Public Function Describe(index As Integer) As String
        Dim parts As New List(Of String) From {Row(index).Tag}
        For Each cell As ListViewItem.ListViewSubItem In Row(index).SubItems
            parts.Add(cell.Text)
            If TypeOf cell.Tag Is Array Then parts.Add(String.Join(",", CType(cell.Tag, Array).Cast(Of Object)))
        Next
        Return String.Join("|", parts)
    End Function

    Public Function Player() As AxWMPLib.AxWindowsMediaPlayer
        Return form.AxWindowsMediaPlayer1
    End Function

    Public Function Playing() As Boolean
        Return Player.playState = WMPPlayState.wmppsPlaying
    End Function

    ' Raises a control's event the way Windows Forms does, through its protected On... method.
    Public Sub Raise(target As Object, method As String, Optional e As EventArgs = Nothing)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {If(e, EventArgs.Empty)})
    End Sub

    Public Function Mouse() As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
    End Function

    ' Lets the program run (its timers tick) for ms milliseconds or until done holds; on the program's thread.
    Public Sub Wait(ms As Integer, Optional done As Func(Of Boolean) = Nothing)
        Dim clock = Stopwatch.StartNew()
        While clock.ElapsedMilliseconds < ms AndAlso (done Is Nothing OrElse Not done())
            Application.DoEvents()
            Thread.Sleep(5)
        End While
    End Sub

    Public Sub WaitFor(condition As Func(Of Boolean))
        Wait(5000, condition)
        Assert.True(condition())
    End Sub

    ' Runs action on the program's thread and answers each modal window it opens with the next
    ' reply: a message box's button, the text for an input box or a file dialog, or another
    ' window's dialog result. Returns each window's message, or its title and labels.
    Public Function Answer(action As Action, ParamArray replies As String()) As List(Of String)
        Dim seen = Run(action, replies)
        Assert.Equal(replies.Length, seen.Count)
        Return seen
    End Function

    Private Function Run(action As Action, replies As String()) As List(Of String)
        Dim seen As New List(Of String)
        Dim done As Boolean = False
        Dim known As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim watcher As New Thread(
            Sub()
                While Not done
                    Try
                        Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso Not known.Contains(f))
                        If dialog IsNot Nothing Then
                            known.Add(dialog)
                            Dim reply As String = If(seen.Count < replies.Length, replies(seen.Count), "Cancel")
                            Ui(Sub() seen.Add(Reply_to(dialog, reply)))
                        End If
                    Catch ex As InvalidOperationException
                    End Try
                    Thread.Sleep(20)
                End While
            End Sub)
        watcher.Start()
        Try
            Ui(action)
        Finally
            done = True
            watcher.Join()
        End Try
        Return seen
    End Function

    Private Function Reply_to(dialog As Form, reply As String) As String
        Dim message = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(dialog)
        Dim controls = All_controls(dialog)
        Dim box = controls.OfType(Of TextBox).FirstOrDefault()
        Dim name = controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox))
        Dim said = If(message, String.Join(vbLf, {dialog.Text}.Concat(controls.OfType(Of Label).Select(Function(l) l.Text))))
        If message Is Nothing AndAlso reply <> "Cancel" AndAlso box IsNot Nothing Then
            box.Text = reply
            dialog.DialogResult = DialogResult.OK
        ElseIf message Is Nothing AndAlso reply <> "Cancel" AndAlso name IsNot Nothing Then
            name.Text = reply
            CType(dialog.AcceptButton, Button).PerformClick()
        Else
            dialog.DialogResult = [Enum].Parse(GetType(DialogResult), reply)
        End If
        Return said
    End Function

    Private Function All_controls(parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(All_controls(child))
        Next
        Return found
    End Function

    ' Writes a silent 8 kHz 8-bit mono WAV clip of the given length.
    Public Function Wav(name As String, seconds As Double) As String
        Directory.CreateDirectory(folder)
        Dim file = Path.Combine(folder, name & ".wav")
        Dim size As Integer = seconds * 8000
        Using w As New BinaryWriter(IO.File.Create(file))
            w.Write("RIFF".ToCharArray) : w.Write(36 + size) : w.Write("WAVEfmt ".ToCharArray)
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(8000) : w.Write(CShort(1)) : w.Write(CShort(8))
            w.Write("data".ToCharArray) : w.Write(size) : w.Write(Enumerable.Repeat(CByte(128), size).ToArray)
        End Using
        Return file
    End Function
End Module
