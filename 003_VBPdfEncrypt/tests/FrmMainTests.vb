Imports Xunit

Public Class FrmMainTests
    <Fact>
    Public Sub StartOpensTheEncryptDialog()
        Using form As Form = Start.MainForm(GetType(FrmMain).Assembly)
            Assert.True(form.Visible)
            Assert.Equal("PelbeDex Secure PDF Encrypt Sampe", form.Text)
        End Using
    End Sub
End Class
