''' <summary>
''' Starts frmMain the way the program does and checks the first screen: the form is visible, every
''' button and picture has its image, and only Open is usable until a file is loaded. Also checks
''' that a click on the logo opens the About dialog and that OK closes it.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsMainFormWithItsImagesAndIcon()
        Using objForm As frmMain = StartMainForm()
            Assert.True(objForm.Visible)
            Assert.NotNull(objForm.Icon)
            For Each objImage As Image In {objForm.cmdOpen.BackgroundImage, objForm.cmdCopy.Image, objForm.cmdRevert.Image,
                                           objForm.cmdSave.Image, objForm.cmdDo.Image, objForm.ctlLogo.BackgroundImage,
                                           objForm.ctlIcon1.BackgroundImage, objForm.ctlIcon2.BackgroundImage,
                                           objForm.ctlIcon3.BackgroundImage, objForm.PictureBox4.Image, objForm.ctlImage.BackgroundImage}
                Assert.NotNull(objImage)
            Next
            Assert.True(objForm.cmdOpen.Enabled)
            ' Do stays off until an image is opened.
            Assert.False(objForm.cmdDo.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ClickOnLogoOpensAboutDialog()
        Using objForm As frmMain = StartMainForm()
            Dim strName As String = Nothing
            ' The logo click is raised directly. The answer checks that the dialog is the about
            ' form, reads its name label, and closes it with OK.
            Dim lstCaptions As List(Of String) = AnswerDialogs(
                Sub() RaiseOn(objForm.ctlLogo, "OnClick", EventArgs.Empty),
                Sub(f)
                    Dim objAbout As about = Assert.IsType(Of about)(f)
                    Assert.NotNull(objAbout.ctlLogo.BackgroundImage)
                    strName = objAbout.lblName.Text
                    objAbout.cmdOK.PerformClick()
                End Sub)
            Assert.Equal({"About"}, lstCaptions)
            ' StartsWith is used because the label carries the whole version number after the
            ' program name.
            Assert.StartsWith("Panchromatic v1.0", strName)
        End Using
    End Sub

End Class
