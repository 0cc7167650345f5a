''' <summary>
''' Clicks each of Form2's three buttons and checks the modal dialog each opens: Form6 on its list
''' tab, then Form7, then Form7 titled LoginSettings.
''' </summary>
Public Class Form2Tests
    Public Sub New()
        Fresh()
    End Sub

    <Fact>
    Public Sub StartsInListModeAndOpensTheDialogs()
        MainWindow.Show()
        Assert.True(MainWindow.T119a.Checked)
        Dim Opened As New List(Of Form)
        ' Modal hands each dialog to Opened.Add and then closes it, so Opened keeps the click
        ' order.
        Modal(AddressOf MainWindow.Button1.PerformClick, AddressOf Opened.Add)
        Modal(AddressOf MainWindow.Button2.PerformClick, AddressOf Opened.Add)
        Modal(AddressOf MainWindow.Button3.PerformClick, AddressOf Opened.Add)
        MainWindow.Close()
        Assert.All(Opened, Sub(F) Assert.True(F.IsDisposed))
        Dim F6 = Assert.IsType(Of Form6)(Opened(0))
        Assert.Equal(1, F6.TabControl1.SelectedIndex)
        Assert.Equal("shuju/hao.txt", F6.HM7.Text)
        Assert.NotEqual("LoginSettings", Assert.IsType(Of Form7)(Opened(1)).LTit.Text)
        Assert.Equal("LoginSettings", Assert.IsType(Of Form7)(Opened(2)).LTit.Text)
    End Sub
End Class
