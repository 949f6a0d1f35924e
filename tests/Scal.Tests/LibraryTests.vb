Public Class LibraryTests
    Private WithEvents Fun As New ExpForM.Fun

    Private Sub Fun_FunctionAdd(ByVal FuncName As String, ByRef FuncData As Object()) Handles Fun.FunctionAdd
        If FuncName = "minus" Then Fun.ReturnData = FuncData(0) - FuncData(1)
    End Sub

    <Fact>
    Public Sub UnknownFunctionsAreAnsweredThroughFunctionAdd()
        Fun.FromName = "科学计算器"
        Assert.Equal(7.0, CDbl(Fun.DataOut("MINUS(10,4)+1")))
    End Sub

    <Fact>
    Public Sub UnansweredFunctionsGiveNothing()
        Fun.FromName = "科学计算器"
        Assert.Null(Fun.DataOut("nosuch(1)"))
    End Sub
End Class
