Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

'Forms share one display, so the tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Program

    'Starts a program through its own entry point on a thread of its own and returns its main form once it shows.
    Function Start(ByVal program As Reflection.Assembly, ByRef runner As Thread) As Form
        runner = New Thread(Sub() program.EntryPoint.Invoke(Nothing, New Object() {New String() {}}))
        runner.SetApartmentState(ApartmentState.STA)
        runner.Start()
        For i As Integer = 1 To 200
            For Each f As Form In Application.OpenForms
                If f.GetType.Assembly Is program AndAlso f.Visible Then Return f
            Next
            Thread.Sleep(50)
        Next
        Return Nothing
    End Function

    'Closes a form started by Start and waits for its program to end.
    Sub Finish(ByVal main As Form, ByVal runner As Thread)
        main.Invoke(New MethodInvoker(AddressOf main.Close))
        Assert.True(runner.Join(10000))
    End Sub

    Function Find(ByVal parent As Control, ByVal name As String) As Control
        Return parent.Controls.Find(name, True)(0)
    End Function

    Sub Click(ByVal parent As Control, ByVal name As String)
        CType(Find(parent, name), Button).PerformClick()
    End Sub
End Module
