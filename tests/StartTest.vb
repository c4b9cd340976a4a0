''' <summary>
''' Starts the program's entry point on its own STA thread, waits for its first form, and checks
''' that closing it ends that thread.
''' </summary>
Public Class StartTest
    <Fact>
    Public Sub StartShowsSelectBarAndClosingItEndsTheProgram()
        Dim entry = GetType(select_bar).Assembly.EntryPoint
        Dim program As New Thread(Sub() entry.Invoke(Nothing, {New String() {}}))
        program.SetApartmentState(ApartmentState.STA)
        program.Start()
        Dim form As Form = Nothing
        ' Polls up to 200 times at 50 ms, about ten seconds.
        For i = 1 To 200
            If Application.OpenForms.Count > 0 Then form = Application.OpenForms(0) : Exit For
            Thread.Sleep(50)
        Next
        Assert.IsType(Of select_bar)(form)
        Assert.True(form.Visible)
        form.Invoke(Sub() form.Close())
        Assert.True(program.Join(10000))
    End Sub
End Class
