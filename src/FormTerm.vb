' Runs a serial terminal that shows incoming text and collects the lines a reader sends into a
' table of unique reads, each with a read count, last-read time and colour. Bytes from SerialPort1
' are marshalled to the UI thread, where UpdateTextBoxSerialInMethod rebuilds lines in
' GlobalString and handles each carriage return as one finished message. When commandResponse is
' set, that message goes to FormTagMemory instead of the table. Timer1 ages every entry, recolours
' it and may remove it, while tagsRead, tagReadIndex and secondsTotal are the state shared by the
' UI handlers.
Imports System.ComponentModel
Imports System.IO.Ports

Public Class FormTerm

    ''' <summary>
    ''' Counts carriage returns shown since the text box was last trimmed; once it reaches 10, the
    ''' next ordinary character cuts the box back to its last line.
    ''' </summary>
    Private CRcount As Integer
    ''' <summary>
    ''' One delegate instance is reused for every BeginInvoke from the receive handler, so each
    ''' chunk of text runs UpdateTextBoxSerialInMethod on the UI thread.
    ''' </summary>
    Public myDelegate As New UpdateTextBoxSerialIn(AddressOf UpdateTextBoxSerialInMethod)
    Public Delegate Sub UpdateTextBoxSerialIn(ByVal str As String)
    Structure readerInput
        Dim readData As String
        Dim readCount As Integer
        Dim readTime As String
        Dim readColor As Color
        Dim readTick As Integer
    End Structure

    ''' <summary>
    ''' Holds 101 slots, but only indexes 0 to tagReadIndex - 1 are live. Removals shift later
    ''' entries down so the live ones always stay packed at the front.
    ''' </summary>
    Dim tagsRead(100) As readerInput
    ''' <summary>
    ''' While True, the next finished line is taken as a reply for FormTagMemory rather than as a
    ''' new read. It is cleared once that reply has been shown.
    ''' </summary>
    Public commandResponse As Boolean
    Dim secondsTotal As Integer
    Dim firstHour As Integer
    Dim firstMinute As Integer
    Dim firstSecond As Integer
    Dim lastHour As Integer
    Dim lastMinute As Integer
    Dim lastSecond As Integer
    Dim SelectedItem As String
    Dim EPCmemory As String
    Dim TIDmemory As String
    Dim ReservedMemory As String
    Dim UserMemory As String
    ''' <summary>
    ''' Collects the characters of the line in progress across calls, because ReadExisting can
    ''' return part of a line or several lines at once.
    ''' </summary>
    Dim GlobalString As String
    Dim myItem As ListViewItem
    Dim tagReadIndex As Integer

    Private Sub FormTerm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim portNames As String() = System.IO.Ports.SerialPort.GetPortNames()
        Dim port As String
        ListView1.ContextMenuStrip = Nothing

        For Each port In portNames
            ComboBoxComm.Items.Add(port)
        Next port
        ' Starts the trim counter and line buffer empty so the first message is not joined to
        ' leftover text.
        CRcount = 0
        GlobalString = ""
    End Sub

    Private Sub FormTerm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' Closing the port on exit releases it for other programs and stops further DataReceived
        ' events.
        If (SerialPort1.IsOpen = True) Then
            SerialPort1.Close()
        End If
    End Sub

    Private Sub TextBoxSerialIn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxSerialIn.KeyPress
        With SerialPort1
            If .IsOpen Then
                ' When the port is open, each typed character is sent as it is pressed. The key is
                ' not marked handled, so the character also appears locally in the box.
                .Write(e.KeyChar)
            Else
                MsgBox("Port Not Open")
                e.Handled = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' This handler runs off the UI thread, so the text goes to the UI thread through BeginInvoke
    ''' before any control is touched. It does not wait there, so a Close on the UI thread can't hang.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        ' ReadExisting returns whatever bytes are buffered right now, which may be a fragment.
        ' Line reassembly is left to GlobalString on the UI thread.
        Dim str As String = SerialPort1.ReadExisting()
        Me.BeginInvoke(myDelegate, New Object() {str})
    End Sub

    Sub UpdateTextBoxSerialInMethod(ByVal str As String)
        Dim i, j As Integer
        Dim nLines() As String
        Dim found As Boolean = False
        Dim foundIndex As Integer
        Dim minutes, seconds As Integer
        With TextBoxSerialIn
            For i = 0 To str.Length - 1
                ' A line feed throws away any partial line, so in a CR LF pair the CR finishes the
                ' message and the LF only resets the buffer.
                If (str(i) = vbLf) Then
                    .ForeColor = Color.Red
                    .Text += "<LF>"
                    GlobalString = "" 'clean global string
                    .ForeColor = Color.Aqua
                ElseIf (str(i) = vbCr) Then
                    .ForeColor = Color.Red
                    .Text += "<CR>" & vbCrLf
                    .ForeColor = Color.Aqua
                    CRcount = CRcount + 1
                    '-----------------------
                    ' PROCESS THE INPUT BUFFER HERE
                    '-----------------------
                    'check if message was already recorded. Done by comparing GlobalString with tagsRead
                    found = False
                    ' Looks for an earlier read of the same text. On a match the read count goes
                    ' up and the time is refreshed, which keeps each line text in the table once.
                    For j = 0 To 99
                        If (tagsRead(j).readData = GlobalString) And (commandResponse = False) Then
                            tagsRead(j).readCount += 1
                            tagsRead(j).readTime = TimeString

                            found = True
                            foundIndex = j
                            Exit For    'found it, lets get out
                        End If
                    Next j
                    If (found = True) Then
                        If (commandResponse = True) Then
                            FormTagMemory.TextBoxData.Text = GlobalString 'EPCbuffer
                            GlobalString = "" 'clean up EPClocalString;
                            commandResponse = False
                        Else
                            ' The list is rebuilt from the array, and the matched entry turns
                            ' LightGreen with its tick reset to 0 so Timer1 starts ageing it again
                            ' from fresh.
                            ListView1.Items.Clear()
                            For j = 0 To tagReadIndex - 1
                                'fill listview with saved data
                                myItem = ListView1.Items.Add(tagsRead(j).readData)
                                myItem.SubItems.Add(tagsRead(j).readCount)
                                myItem.SubItems.Add(tagsRead(j).readTime)
                                If (j = foundIndex) Then
                                    tagsRead(j).readColor = Color.LightGreen
                                    tagsRead(j).readTick = 0
                                End If
                                myItem.BackColor = tagsRead(j).readColor
                            Next j
                        End If
                    Else
                        ' Lines shorter than 14 characters are never stored as reads. They are
                        ' shown in FormTagMemory only when a reply is pending, and the buffer is
                        ' then cleared either way.
                        If (GlobalString.Length < 14) Then
                            If (commandResponse = True) Then
                                If ((GlobalString.Length > 32) And (GlobalString.Length <= 64)) Then
                                    FormTagMemory.TextBoxData.Text = GlobalString.Substring(0, 32)
                                    FormTagMemory.TextBoxData.Text += vbCrLf
                                    FormTagMemory.TextBoxData.Text += GlobalString.Substring(32)
                                ElseIf ((GlobalString.Length > 64) And (GlobalString.Length <= 96)) Then
                                    FormTagMemory.TextBoxData.Text = GlobalString.Substring(0, 32)
                                    FormTagMemory.TextBoxData.Text += vbCrLf
                                    FormTagMemory.TextBoxData.Text += GlobalString.Substring(32, 32)
                                    FormTagMemory.TextBoxData.Text += vbCrLf
                                    FormTagMemory.TextBoxData.Text += GlobalString.Substring(64)
                                ElseIf (GlobalString.Length > 96) Then
                                    FormTagMemory.TextBoxData.Text = GlobalString.Substring(0, 32)
                                    FormTagMemory.TextBoxData.Text += vbCrLf
                                    FormTagMemory.TextBoxData.Text += GlobalString.Substring(32, 32)
                                    FormTagMemory.TextBoxData.Text += vbCrLf
                                    FormTagMemory.TextBoxData.Text += GlobalString.Substring(64, 32)
                                    FormTagMemory.TextBoxData.Text += vbCrLf
                                    FormTagMemory.TextBoxData.Text += GlobalString.Substring(96)
                                Else
                                    FormTagMemory.TextBoxData.Text = GlobalString
                                End If
                                commandResponse = False
                            End If
                            GlobalString = "" 'clean up EPClocalString; gotta clean it whether it helped or not
                        Else
                            If (commandResponse = True) Then
                                ' Replies longer than 32 characters are split into rows of 32. For
                                ' example, an 80-character reply becomes characters 0–31, 32–63
                                ' and 64–79 on three lines, and anything past 96 characters goes
                                ' on a fourth line.
                                If ((GlobalString.Length > 32) And (GlobalString.Length <= 64)) Then
                                    FormTagMemory.TextBoxData.Text = GlobalString.Substring(0, 32)
                                    FormTagMemory.TextBoxData.Text += vbCrLf
                                    FormTagMemory.TextBoxData.Text += GlobalString.Substring(32)
                                ElseIf ((GlobalString.Length > 64) And (GlobalString.Length <= 96)) Then
                                    FormTagMemory.TextBoxData.Text = GlobalString.Substring(0, 32)
                                    FormTagMemory.TextBoxData.Text += vbCrLf
                                    FormTagMemory.TextBoxData.Text += GlobalString.Substring(32, 32)
                                    FormTagMemory.TextBoxData.Text += vbCrLf
                                    FormTagMemory.TextBoxData.Text += GlobalString.Substring(64)
                                ElseIf (GlobalString.Length > 96) Then
                                    FormTagMemory.TextBoxData.Text = GlobalString.Substring(0, 32)
                                    FormTagMemory.TextBoxData.Text += vbCrLf
                                    FormTagMemory.TextBoxData.Text += GlobalString.Substring(32, 32)
                                    FormTagMemory.TextBoxData.Text += vbCrLf
                                    FormTagMemory.TextBoxData.Text += GlobalString.Substring(64, 32)
                                    FormTagMemory.TextBoxData.Text += vbCrLf
                                    FormTagMemory.TextBoxData.Text += GlobalString.Substring(96)
                                Else
                                    FormTagMemory.TextBoxData.Text = GlobalString
                                End If
                                commandResponse = False
                            Else
                                ' ComboBoxMaxTags.Text is converted to a number for this
                                ' comparison. Once that many unique reads are stored, new lines
                                ' are ignored until Timer1 removes some.
                                If (tagReadIndex < ComboBoxMaxTags.Text) Then
                                    'save new EPClocal[] data into an array of eData
                                    tagsRead(tagReadIndex).readData = GlobalString
                                    tagsRead(tagReadIndex).readCount = 1
                                    tagsRead(tagReadIndex).readTime = TimeString
                                    tagsRead(tagReadIndex).readColor = Color.LightGreen
                                    tagsRead(tagReadIndex).readTick = 0
                                    'prepare to populate listview and write
                                    myItem = ListView1.Items.Add(tagsRead(tagReadIndex).readData)
                                    myItem.SubItems.Add(tagsRead(tagReadIndex).readCount)
                                    myItem.SubItems.Add(tagsRead(tagReadIndex).readTime)
                                    myItem.BackColor = tagsRead(tagReadIndex).readColor

                                    'CHECK FOR FIRST
                                    If (tagReadIndex = 0) Then
                                        ' TimeString has the form hh:mm:ss, so positions 0, 3 and
                                        ' 6 give the hour, minute and second of the first read.
                                        ' secondsTotal restarts here for the capture-time message.
                                        firstHour = CInt(tagsRead(tagReadIndex).readTime.Substring(0, 2))
                                        firstMinute = CInt(tagsRead(tagReadIndex).readTime.Substring(3, 2))
                                        firstSecond = CInt(tagsRead(tagReadIndex).readTime.Substring(6, 2))
                                        secondsTotal = 0
                                    End If
                                    tagReadIndex += 1  'added one more tag on buffer

                                    'Fill Num of Tags
                                    TextBoxNumOfTags.Enabled = True
                                    ' The box is enabled just long enough to set its value and
                                    ' then locked again, so the user can't edit the count.
                                    TextBoxNumOfTags.Text = tagReadIndex.ToString
                                    TextBoxNumOfTags.Enabled = False

                                    'CHECK FOR MAX TAGS
                                    If (tagReadIndex = ComboBoxMaxTags.Text) Then
                                        ' CHECK FOR CAPTURE TIME MSSG BOX
                                        GlobalString = ComboBoxMaxTags.Text + " unique tags read in "
                                        If (secondsTotal > 59) Then
                                            ' Integer division splits the total. For example, 135
                                            ' gives "2 minutes and 15 seconds", while 120 gives
                                            ' just "2 minutes" because the remainder is 0.
                                            minutes = secondsTotal \ 60
                                            GlobalString = GlobalString + CStr(minutes) + " minutes"
                                            seconds = secondsTotal - (minutes * 60)
                                            If (seconds <> 0) Then
                                                GlobalString = GlobalString + " and " + CStr(seconds) + " seconds"
                                            End If
                                        Else
                                            GlobalString = GlobalString + CStr(secondsTotal) + " seconds"
                                        End If
                                        MsgBox(GlobalString)
                                    End If

                                End If
                            End If
                            ' The buffer is emptied whatever the outcome, so the next message
                            ' starts clean even when the limit blocked storing this one.
                            GlobalString = "" 'EPClocalString clean up no matter what

                        End If
                    End If
                Else
                    .Text += str(i)
                    ' After ten displayed lines, only the last line (the one being typed now) is
                    ' kept, which stops the text box from growing without limit. The count
                    ' restarts at 1 to cover that kept line.
                    If (CRcount >= 10) Then
                        nLines = .Lines
                        .Text = nLines(nLines.Length - 1)
                        CRcount = 1

                    End If
                    GlobalString += str(i)
                End If
            Next i

            ' Moving the caret to the end and scrolling keeps the newest text in view after each
            ' chunk.
            .Focus()
            .SelectionStart = .Text.Length
            .SelectionLength = 0
            .ScrollToCaret()

        End With
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim maxTick(3) As Integer
        Dim tagBuffer() As String
        Dim count As Integer
        Dim listChanged As Boolean = False
        Dim removedCount As Integer = 0
        Dim A As Integer
        ' With nothing stored there is nothing to age, and secondsTotal does not advance before
        ' the first read.
        If tagReadIndex = 0 Then
            TextBoxNumOfTags.Text = "0"
            Exit Sub
        End If
        secondsTotal += 1
        ' ComboBoxTimes holds three comma-separated tick counts: yellow, red and remove. For
        ' example, "3,6,10" turns an entry yellow at tick 3, red at tick 6, and removes it from
        ' tick 10 on if CheckBoxRemove is ticked.
        tagBuffer = ComboBoxTimes.Text.Split(","c)
        If (tagBuffer.Length < 3) Then
            Exit Sub
        End If
        maxTick(0) = CInt(tagBuffer(0))
        maxTick(1) = CInt(tagBuffer(1))
        maxTick(2) = CInt(tagBuffer(2))

        ' Thresholds out of ascending order stop the whole tick, so no entry ages at all until
        ' they are fixed.
        If (maxTick(0) > maxTick(1)) Or (maxTick(1) > maxTick(2)) Then
            Exit Sub
        End If
        For count = 0 To tagReadIndex - 1
            ' The end above is read once, so the loop stops here when removals shortened the list.
            If (count >= tagReadIndex) Then Exit For
            tagsRead(count).readTick += 1  'number of seconds passed can be counted this way
            'check first combobox number
            If (tagsRead(count).readTick = maxTick(0)) Then
                listChanged = True
                tagsRead(count).readColor = Color.Yellow
            ElseIf (tagsRead(count).readTick = maxTick(1)) Then
                listChanged = True
                tagsRead(count).readColor = Color.Red
            ElseIf ((tagsRead(count).readTick >= maxTick(2)) And CheckBoxRemove.Checked = True) Then
                'Here we erase this guy because X seconds passed
                listChanged = True
                'easier to identify
                If (tagReadIndex = 1) Then
                    ' Removing the only entry resets slot 0 and empties the list directly. The
                    ' loop then ends, since there are no more entries to age.
                    tagsRead(0).readData = ""
                    tagsRead(0).readCount = 0
                    tagsRead(0).readTime = ""
                    tagsRead(0).readColor = Color.White
                    tagReadIndex = 0
                    removedCount = 1

                    ListView1.Items.Clear()
                    Exit For
                Else
                    ' Each later entry moves down one slot, which keeps the live entries packed at
                    ' the front of tagsRead.
                    For A = count To tagReadIndex - 1 ' reading data on [A+1] moving it back to A
                        tagsRead(A).readTick = tagsRead(A + 1).readTick
                        tagsRead(A).readData = tagsRead(A + 1).readData
                        tagsRead(A).readCount = tagsRead(A + 1).readCount
                        tagsRead(A).readTime = tagsRead(A + 1).readTime
                        tagsRead(A).readColor = tagsRead(A + 1).readColor
                    Next A
                    ' Stepping count back means the entry that just moved into this slot is
                    ' checked, and its tick increased, in this same pass.
                    count -= 1    'allowing to check for the other item that just moved to A position
                    tagReadIndex -= 1
                    TextBoxNumOfTags.Text = tagReadIndex.ToString
                    removedCount += 1
                End If

            End If

        Next count

        If listChanged Then
            ' The list is redrawn only when a colour changed or an entry was removed, so quiet
            ' ticks leave the ListView as it is.
            UpdateMyItems()
        End If
    End Sub
    Private Sub UpdateMyItems()
        Dim A As Integer
        ' The ListView is always rebuilt from the whole live part of tagsRead, so it mirrors the
        ' array order and colours.
        ListView1.Items.Clear()
        For A = 0 To tagReadIndex - 1 'populate listview
            myItem = ListView1.Items.Add(tagsRead(A).readData)
            myItem.SubItems.Add(tagsRead(A).readCount)
            myItem.SubItems.Add(tagsRead(A).readTime)
            myItem.BackColor = tagsRead(A).readColor
        Next A
    End Sub

    Private Sub ButtonConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConnect.Click
        If (ComboBoxComm.Text = "") Then
            MsgBox("Please select port", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        With SerialPort1
            ' The button caption doubles as the connection state. "Connect" opens the port with
            ' the chosen settings, and any other caption closes it.
            If (ButtonConnect.Text = "Connect") Then

                .PortName = ComboBoxComm.Text
                ' A threshold of 1 raises DataReceived as soon as a single byte arrives, so input
                ' shows up without waiting for a full line.
                .ReceivedBytesThreshold = 1
                .BaudRate = CInt(ComboBoxBaud.Text)
                .DataBits = CInt(ComboBoxBits.Text)

                Select Case ComboBoxParity.Text
                    Case "None"
                        .Parity = System.IO.Ports.Parity.None
                    Case "Even"
                        .Parity = System.IO.Ports.Parity.Even
                    Case "Mark"
                        .Parity = System.IO.Ports.Parity.Mark
                    Case "Odd"
                        .Parity = System.IO.Ports.Parity.Odd
                    Case "Space"
                        .Parity = System.IO.Ports.Parity.Space
                    Case Else
                        ' An unknown parity entry falls back to None, and the combo box is reset
                        ' to show the value actually in use.
                        ComboBoxParity.Text = "None"
                        .Parity = System.IO.Ports.Parity.None
                End Select

                Select Case ComboBoxStop.Text
                    Case "1"
                        .StopBits = System.IO.Ports.StopBits.One
                    Case "1.5"
                        .StopBits = System.IO.Ports.StopBits.OnePointFive
                    Case "2"
                        .StopBits = System.IO.Ports.StopBits.Two
                    Case Else
                        ComboBoxStop.Text = "1"
                        .StopBits = System.IO.Ports.StopBits.One
                End Select

                Select Case ComboBoxFlow.Text
                    Case "None"
                        .Handshake = System.IO.Ports.Handshake.None
                    Case "RTS"
                        .Handshake = System.IO.Ports.Handshake.RequestToSend
                    Case "RTSXOnXOff"
                        .Handshake = System.IO.Ports.Handshake.RequestToSendXOnXOff
                    Case "XOnXOff"
                        .Handshake = System.IO.Ports.Handshake.XOnXOff
                    Case Else
                        ComboBoxFlow.Text = "None"
                        .Handshake = System.IO.Ports.Handshake.None
                End Select

                ' An exception from Open is not reported itself. Success is judged only by IsOpen
                ' afterwards, which leads to the generic failure message.
                Try
                    .Open()
                Catch ex As Exception
                End Try
                If .IsOpen Then
                    TextBoxSerialIn.Focus()
                    ButtonConnect.Text = "Disconnect"
                Else
                    MsgBox("Port open failed", MsgBoxStyle.Exclamation)
                End If
            Else
                .Close()
                ButtonConnect.Text = "Connect"
            End If
        End With
    End Sub

    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            ListView1.ContextMenuStrip = Nothing
            ContextMenuStrip1.Show(MousePosition)
            ' The right-clicked row is stored as the ListViewItem's ToString text, which wraps the
            ' item text in braces. MenuItemTagMemory later extracts it from there.
            SelectedItem = ListView1.SelectedItems(0).ToString
        End If
    End Sub

    Private Sub MenuItemTagMemory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemTagMemory.Click
        Dim index As Integer
        Dim nSize As Integer

        UserMemory = ""
        TIDmemory = ""
        ReservedMemory = ""
        ' Takes the text between the first "{" and the first "}". For example, the text
        ' "ListViewItem: {ABCD}" gives index 15 and nSize 4.
        index = SelectedItem.IndexOf("{") + 1
        nSize = SelectedItem.IndexOf("}")
        nSize = nSize - index
        FormTagMemory.Show(Me)
        ' Each character counts as four bits, so 24 characters display as 96.
        FormTagMemory.TextBoxEPCbitLenght.Text = (nSize * 4).ToString
        FormTagMemory.TextBoxEPCbitLenght.Enabled = False

        SelectedItem = SelectedItem.Substring(index, nSize)
        EPCmemory = SelectedItem
        FormTagMemory.TextBoxEPC.Text = SelectedItem
        FormTagMemory.TextBoxEPC.Enabled = False

        ' Clears any pending reply so that a line arriving before FormTagMemory sends a command is
        ' still handled as a normal read.
        commandResponse = False
    End Sub

    Private Sub ButtonScanPorts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonScanPorts.Click
        Dim portNames As String()
        Dim port As String
        ' Rescanning is refused while connected, so the combo box is not cleared under the port in
        ' use.
        If (SerialPort1.IsOpen) Then
            MsgBox("Close current port connection first")
        Else
            ComboBoxComm.Items.Clear()
            portNames = System.IO.Ports.SerialPort.GetPortNames()
            For Each port In portNames
                ComboBoxComm.Items.Add(port)
            Next port
        End If
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Dim A As Integer
        If (tagReadIndex < 1) Then
            MsgBox("Nothing to save")
            Exit Sub
        End If

        If (SaveFileDialog1.ShowDialog() <> DialogResult.OK) Then Exit Sub
        If (SaveFileDialog1.FileName = "") Then Exit Sub

        ' Writes one line per live entry: its text, its last-read time, and DateString, which is
        ' the date of saving rather than the date it was read.
        FileOpen(1, SaveFileDialog1.FileName, OpenMode.Output)
        For A = 0 To tagReadIndex - 1
            PrintLine(1, tagsRead(A).readData + " " + tagsRead(A).readTime + " " + DateString)
        Next A
        FileClose(1)
    End Sub
End Class
