''' <summary>
''' FormTagMemory shows the EPC that FormTerm picked from its list. Read sends the reader command
''' typed into TextBoxData, and FormTerm puts the reply into TextBoxData.
''' </summary>
Public Class FormTagMemory

    ''' <summary>
    ''' commandResponse is set before the command goes out, so FormTerm takes the next CR line as
    ''' the reply.
    ''' </summary>
    Private Sub ButtonRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRead.Click
        With FormTerm.SerialPort1
            If .IsOpen Then
                FormTerm.commandResponse = True
                .Write(TextBoxData.Text + vbCr)
            Else
                MsgBox("Port Not Open")
            End If
        End With
    End Sub
End Class
