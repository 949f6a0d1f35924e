Public Class LibraryTests
    <Fact>
    Public Sub AnOutsideCallerGetsTheRegistrationMessageAndNothing()
        Dim Calc As New ExpForM.Fun
        Calc.FromName = "Example"
        Dim result As Object = 0
        Dim seen As New List(Of String)
        Dim idle As EventHandler = Sub(s, e)
                                       For Each d As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToList()
                                           seen.Add(d.GetType().Name)
                                           d.Close()
                                       Next
                                   End Sub
        WhileIdle(Sub() result = Calc.DataOut("1+2"), idle)
        Assert.Contains("MessageBoxForm", seen)
        Assert.Null(result)
    End Sub
End Class
