''' <summary>
''' A Fun with a FromName of Example answers DataOut with a message box and returns Nothing.
''' </summary>
Public Class LibraryTests
    <Fact>
    Public Sub AnOutsideCallerGetsTheRegistrationMessageAndNothing()
        Dim Calc As New ExpForM.Fun
        Calc.FromName = "Example"
        ' result starts at 0, so the Null check proves DataOut returned Nothing.
        Dim result As Object = 0
        Assert.Contains("MessageBoxForm", DialogsClosedWhile(Sub() result = Calc.DataOut("1+2")))
        Assert.Null(result)
    End Sub
End Class
