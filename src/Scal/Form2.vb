''' <summary>
''' The about box opened by the 关于 menu. Its button closes it through DialogResult.
''' </summary>
Public Class Form2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
End Class
