''' <summary>
''' Each test starts the program through its entry point, as My.Application runs it, and drives the
''' main form on the program's thread.
''' </summary>
Public Class FormTermTests
    Implements IDisposable

    Private ReadOnly Program As Thread
    Private ReadOnly Term As FormTerm

    Public Sub New()
        Dim startError As Exception = Nothing
        Program = New Thread(Sub()
                                 Try
                                     GetType(FormTerm).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
                                 Catch ex As Exception
                                     startError = ex
                                 End Try
                             End Sub)
        Program.SetApartmentState(ApartmentState.STA)
        Program.Start()
        Do Until Program.Join(50) OrElse Application.OpenForms.OfType(Of FormTerm).Any(Function(f) f.Visible)
        Loop
        Term = Application.OpenForms.OfType(Of FormTerm).FirstOrDefault()
        If Term Is Nothing Then Throw New Exception("The program did not start", startError)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Program.IsAlive Then Term.Invoke(New Action(AddressOf Term.Close))
        Program.Join()
    End Sub

    ''' <summary>Runs a test's steps on the program's thread.</summary>
    Private Sub Run(steps As Action)
        Term.Invoke(steps)
    End Sub

    <Fact>
    Public Sub ProgramStartsWithMainWindow()
        Run(Sub() Assert.Equal("RFID UHF Term 1.03", Term.Text))
    End Sub
End Class
