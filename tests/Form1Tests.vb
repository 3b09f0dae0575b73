Public Class Form1Tests
    <Fact>
    Public Sub OpensWithTitleLogoAndSerialButtonsDisabled()
        Using form As New Form1
            form.Show()
            Assert.Equal("Tech 360", form.Text)
            Assert.NotNull(form.LogoRalmeBex.Image)
            Assert.False(form.btnConectar.Enabled)
            Assert.False(form.btnEnviarDato.Enabled)
            Assert.False(form.btnRightOff.Enabled)
            Assert.False(form.btnAllOn.Enabled)
        End Using
    End Sub
End Class
