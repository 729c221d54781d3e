''' <summary>
''' Each test starts the program through its entry point, as My.Application runs it, and drives the
''' main form on the program's thread. Message boxes and the save dialog are closed by a timer.
''' </summary>
Public Class FormTermTests
    Implements IDisposable

    Const Tag1 As String = "E2000017221101441890ABC1"
    Const Tag2 As String = "E2000017221101441890ABC2"
    Const Tag3 As String = "E2000017221101441890ABC3"
    Private ReadOnly Program As Thread
    Private ReadOnly Term As FormTerm
    Private Message As String

    Public Sub New()
        Dim startError As Exception = Nothing
        Program = New Thread(Sub()
                                 Try
                                     ' Calls the program's entry point with an empty argument
                                     ' array; the call returns only when the program's message
                                     ' loop ends.
                                     GetType(FormTerm).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
                                 Catch ex As Exception
                                     startError = ex
                                 End Try
                             End Sub)
        ' Windows Forms, message boxes and dialogs need a single-threaded apartment.
        Program.SetApartmentState(ApartmentState.STA)
        Program.Start()
        ' Polls every 50 ms until the program thread has ended or a visible FormTerm exists, so a
        ' program that fails to start cannot hang the constructor.
        Do Until Program.Join(50) OrElse Application.OpenForms.OfType(Of FormTerm).Any(Function(f) f.Visible)
        Loop
        Term = Application.OpenForms.OfType(Of FormTerm).FirstOrDefault()
        ' Any exception from the entry point is kept as the inner exception, so the reason the
        ' program failed to start is not lost.
        If Term Is Nothing Then Throw New Exception("The program did not start", startError)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Close has to run on the program's thread; closing the main form ends the message loop,
        ' which lets the Join below return.
        If Program.IsAlive Then Term.Invoke(New Action(AddressOf Term.Close))
        Program.Join()
    End Sub

    ''' <summary>Runs a test's steps on the program's thread.</summary>
    Private Sub Run(steps As Action)
        ' Control.Invoke runs the steps synchronously and rethrows their exceptions here, so a
        ' failed Assert fails the test.
        Term.Invoke(steps)
    End Sub

    Private Sub Receive(text As String)
        ' Passes the text to myDelegate the same way received serial data would be handed to it.
        Term.Invoke(Term.myDelegate, New Object() {text})
    End Sub

    Private Shared Sub CallPrivate(target As Object, name As String, ParamArray args() As Object)
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Sub

    ''' <summary>Runs a step that opens a message box or dialog, closes it (with OK if accept), and keeps the box's text.</summary>
    Private Sub Answer(steps As Action, Optional accept As Boolean = False)
        Message = Nothing
        ' A Windows Forms timer ticks on the program's thread, and it keeps ticking while the
        ' modal loop of the box runs.
        Dim closer As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub()
                                    For Each open In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                                        Dim text = open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                        If text IsNot Nothing Then Message = text.GetValue(open)
                                        ' With accept, the form's AcceptButton is clicked;
                                        ' otherwise Close dismisses the form the same way Cancel
                                        ' would.
                                        If accept Then open.AcceptButton.PerformClick() Else open.Close()
                                    Next
                                End Sub
        closer.Start()
        steps()
        ' The timer is disposed so that it cannot close a box opened by a later step.
        closer.Dispose()
    End Sub

    Private Function Rows() As ListViewItem()
        Return Term.ListView1.Items.Cast(Of ListViewItem).ToArray()
    End Function

    <Fact>
    Public Sub ProgramStartsWithMainWindow()
        Run(Sub() Assert.Equal("RFID UHF Term 1.03", Term.Text))
    End Sub

    <Fact>
    Public Sub ReceivedLinesAreEchoedAndListedOncePerTag()
        Run(Sub()
                Receive(Tag1 & vbCrLf & Tag2 & vbCrLf & "SHORT LINE" & vbCrLf)
                Receive(Tag1 & vbCrLf)
                ' The echo marks each CR with "<CR>" and each LF with "<LF>", and it still breaks
                ' the line after each CR.
                Assert.Contains(Tag2 & "<CR>" & vbCrLf & "<LF>SHORT LINE<CR>", Term.TextBoxSerialIn.Text)
                ' Tag1 arrives twice but is listed once, and its count is "2". "SHORT LINE" is
                ' echoed but not listed.
                Assert.Equal({Tag1, Tag2}, Rows().Select(Function(r) r.Text))
                Assert.Equal({"2", "1"}, Rows().Select(Function(r) r.SubItems(1).Text))
                Assert.Matches("^\d\d:\d\d:\d\d$", Rows()(1).SubItems(2).Text)
                Assert.Equal("2", Term.TextBoxNumOfTags.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub MaxTagsReportsAndStopsNewTags()
        Run(Sub()
                Term.ComboBoxMaxTags.Text = "2"
                Answer(Sub() Receive(Tag1 & vbCrLf & Tag2 & vbCrLf))
                ' Both tags arrive in a single call, so the report gives 0 seconds.
                Assert.Equal("2 unique tags read in 0 seconds", Message)
                ' Tag3 goes over the cap and is not added. Tag1 is a repeat, yet its count stays
                ' at "2", so repeats stop being counted too.
                Receive(Tag3 & vbCrLf & Tag1 & vbCrLf)
                Assert.Equal({Tag1, Tag2}, Rows().Select(Function(r) r.Text))
                Assert.Equal("2", Rows()(0).SubItems(1).Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub TicksAgeRowsYellowRedThenRemoveThem()
        Run(Sub()
                Term.Timer1.Stop()
                Dim tick = Sub() CallPrivate(Term, "Timer1_Tick", Nothing, Nothing)
                Receive(Tag1 & vbCrLf)
                ' With the times in descending order, one tick leaves the row green.
                Term.ComboBoxTimes.Text = "3,2,1"
                tick()
                Assert.Equal(Color.LightGreen, Rows()(0).BackColor)
                Term.ComboBoxTimes.Text = "1,2,3"
                ' With "1,2,3", the next ticks turn the row yellow and then red. The row stays
                ' listed until CheckBoxRemove is checked.
                tick()
                Assert.Equal(Color.Yellow, Rows()(0).BackColor)
                tick()
                Assert.Equal(Color.Red, Rows()(0).BackColor)
                tick()
                Assert.Single(Rows())
                Term.CheckBoxRemove.Checked = True
                tick()
                Assert.Empty(Rows())
                ' After a removal only the tags still listed age: the last one read is 2 seconds old.
                Dim added = 0
                For Each stepTaken In "AATATATATT"
                    ' In this single-line If, both statements after the colon belong to Then.
                    ' Trace: Tag11 and Tag12 each see five ticks, Tag13 four, Tag14 three and
                    ' Tag15 two.
                    If stepTaken = "A"c Then added += 1 : Receive(Tag1 & added & vbCrLf) Else tick()
                Next
                Assert.Equal({Tag1 & "5"}, Rows().Select(Function(r) r.Text))
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesOneLinePerTag()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        Run(Sub()
                Answer(AddressOf Term.ButtonSave.PerformClick)
                Assert.Equal("Nothing to save", Message)
                Receive(Tag1 & vbCrLf & Tag2 & vbCrLf)
                Term.SaveFileDialog1.FileName = file
                Answer(AddressOf Term.ButtonSave.PerformClick, True)
                Dim saved = IO.File.ReadAllLines(file)
                ' Each line holds the EPC, the time from column 2 and the current DateString,
                ' joined by single spaces.
                Assert.Equal(Rows().Select(Function(r) r.Text & " " & r.SubItems(2).Text & " " & DateString), saved)
                ' Cancel in the dialog of a later save leaves the file as it was.
                Receive(Tag3 & vbCrLf)
                ' accept is False, so the dialog is closed without OK.
                Answer(AddressOf Term.ButtonSave.PerformClick)
                Assert.Equal(saved, IO.File.ReadAllLines(file))
            End Sub)
        ' The file is deleted only after the program-thread steps have finished.
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub TagMemoryShowsEpcAndBitLength()
        Run(Sub()
                ' The value has the shape ListViewItem.ToString gives a row, "ListViewItem:
                ' {text}".
                Term.GetType().GetField("SelectedItem", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Term, "ListViewItem: {" & Tag1 & "}")
                CallPrivate(Term, "MenuItemTagMemory_Click", Nothing, Nothing)
                ' Single makes the test fail unless FormTerm owns exactly one form.
                Dim memory As FormTagMemory = Term.OwnedForms.Single()
                Assert.Equal(Tag1, memory.TextBoxEPC.Text)
                ' The EPC is 24 characters long, and the test expects a bit length of 96 for it.
                Assert.Equal("96", memory.TextBoxEPCbitLenght.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub MemoryReplyFillsTagMemoryInRowsOf32()
        Run(Sub()
                ' The reply has 80 characters, so it should be split into rows of 32, 32 and 16.
                Dim reply = New String("A"c, 32) & New String("B"c, 32) & New String("C"c, 16)
                Term.commandResponse = True
                Receive(reply & vbCrLf)
                ' This is the My.Forms default instance, the same one FormTerm writes the reply
                ' into.
                Dim memory = Global.PelriFen.My.MyProject.Forms.FormTagMemory
                Assert.Equal(reply.Substring(0, 32) & vbCrLf & reply.Substring(32, 32) & vbCrLf & reply.Substring(64), memory.TextBoxData.Text)
                Assert.Empty(Rows())
                ' The reply goes to the tag memory form and not to the list, and the flag is
                ' cleared once the reply has been used.
                Assert.False(Term.commandResponse)
                memory.Show(Term)
                Answer(AddressOf memory.ButtonRead.PerformClick)
                Assert.Equal("Port Not Open", Message)
                ' ButtonRead sets the flag only when the port is open, so here it stays False.
                Assert.False(Term.commandResponse)
            End Sub)
    End Sub

    <Fact>
    Public Sub TypingAndConnectNeedAPort()
        Run(Sub()
                Answer(Sub() CallPrivate(Term, "TextBoxSerialIn_KeyPress", Term.TextBoxSerialIn, New KeyPressEventArgs("a"c)))
                Assert.Equal("Port Not Open", Message)
                ' An empty port name makes Connect ask for a port.
                Term.ComboBoxComm.Text = ""
                Answer(AddressOf Term.ButtonConnect.PerformClick)
                Assert.Equal("Please select port", Message)
            End Sub)
    End Sub

    <Fact>
    Public Sub ScanPortsRefillsThePortList()
        Run(Sub()
                ' The "OLD" entry must be gone after the scan, which shows the list is cleared and
                ' not added to.
                Term.ComboBoxComm.Items.Add("OLD")
                Term.ButtonScanPorts.PerformClick()
                Assert.Equal(IO.Ports.SerialPort.GetPortNames(), Term.ComboBoxComm.Items.Cast(Of String))
            End Sub)
    End Sub
End Class
