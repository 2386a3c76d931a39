Imports Xunit

Public Class FormResourceTests
    Inherits Machine

    <Fact>
    Public Sub WindowsOpenWithTheirImagesAndIcon()
        Using form As MainForm = OpenMainForm()
            Assert.NotNull(form.PictureBox1.Image)
            ' A form without an icon of its own shows Windows Forms' default one.
            Assert.NotSame(New Form().Icon, form.Icon)
        End Using
        Using dialog As New Registration
            dialog.Show()
            Assert.NotNull(dialog.PictureBox1.Image)
        End Using
    End Sub
End Class
