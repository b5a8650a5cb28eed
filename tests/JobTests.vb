Imports System.IO

''' <summary>
''' Tests the load, run, revert, save, copy and resize flow of frmMain, judged by the image shown
''' and by which buttons are enabled. BlackSquare writes a 40 by 30 white cat.png, in a folder of
''' its own, with a 10 by 10 black square at (10, 10); AssertLoaded checks the form just after that
''' file loads. The dialog captions returned by the helpers show which modal windows opened, and in
''' what order.
''' </summary>
Public Class JobTests

    Private Shared Function BlackSquare() As String
        Return MakeImage(40, 30, Sub(g) g.FillRectangle(Brushes.Black, 10, 10, 10, 10))
    End Function

    ''' <summary>
    ''' The black square is shown, Do and Copy are on, Revert and Save off.
    ''' </summary>
    Private Shared Sub AssertLoaded(ByVal pobjForm As frmMain)
        ' Pixel (15, 15) lies inside the black square.
        Assert.Equal(Color.Black.ToArgb, New Bitmap(pobjForm.ctlImage.BackgroundImage).GetPixel(15, 15).ToArgb)
        Assert.True(pobjForm.cmdDo.Enabled)
        Assert.True(pobjForm.cmdCopy.Enabled)
        Assert.False(pobjForm.cmdRevert.Enabled)
        Assert.False(pobjForm.cmdSave.Enabled)
    End Sub

    <Fact>
    Public Sub OpenLoadsImageWithDoOnAndRevertAndSaveOff()
        Using objForm As frmMain = StartMainForm()
            ' Only the file dialog is expected; a good image brings no message.
            Assert.Equal({"Open"}, OpenFile(objForm, BlackSquare()))
            AssertLoaded(objForm)
        End Using
    End Sub

    <Fact>
    Public Sub OpenWarnsAndResetsOnPathWithoutFullStopOrNonImage()
        Using objForm As frmMain = StartMainForm()
            Dim strGood As String = BlackSquare()
            OpenFile(objForm, strGood)
            Panchromate(objForm)
            ' The "N" format of a GUID has no hyphens or full stops, so this copy's file name has
            ' no extension.
            Dim strNoFullStop As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            File.Copy(strGood, strNoFullStop)
            ' A file with an image extension whose contents are plain text.
            Dim strNotImage As String = Path.Combine(Path.GetDirectoryName(strGood), "notes.png")
            File.WriteAllText(strNotImage, "not an image")
            For Each strPath As String In {strNoFullStop, strNotImage}
                ' Each bad file should bring the file dialog and then an Issue message. The image
                ' from before is kept, and Save, which the earlier run had turned on, goes off.
                Assert.Equal({"Open", "Issue"}, OpenFile(objForm, strPath))
                ' reset: the original image again, Save off
                Assert.Equal(Color.Black.ToArgb, New Bitmap(objForm.ctlImage.BackgroundImage).GetPixel(15, 15).ToArgb)
                Assert.False(objForm.cmdSave.Enabled)
                Assert.True(objForm.cmdOpen.Enabled)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DroppedImageFileLoadsAsWithOpen()
        Using objForm As frmMain = StartMainForm()
            Dim objData As New DataObject(DataFormats.FileDrop, {BlackSquare()})
            ' The drag offers both Copy and Move; the form is expected to choose Copy.
            Dim objArgs As New DragEventArgs(objData, 0, 10, 10, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
            Assert.True(objForm.ctlImage.AllowDrop)
            ' No real drag happens, so the control's protected handlers are called directly, in
            ' the order a drop would raise them.
            RaiseOn(objForm.ctlImage, "OnDragEnter", objArgs)
            Assert.Equal(DragDropEffects.Copy, objArgs.Effect)
            RaiseOn(objForm.ctlImage, "OnDragDrop", objArgs)
            AssertLoaded(objForm)
        End Using
    End Sub

    <Fact>
    Public Sub DoOutlinesInLineColourOnBackgroundThenEnablesRevertAndSave()
        Using objForm As frmMain = StartMainForm()
            OpenFile(objForm, BlackSquare())
            objForm.cmdDo.PerformClick()
            ' The button's image is read while the run is busy, so the test can check that it
            ' changes back when the run ends.
            Dim objBusyImage As Image = objForm.cmdDo.Image
            Assert.False(objForm.cmdOpen.Enabled)
            Dim objResult As Bitmap = WaitForRun(objForm)
            Assert.NotSame(objBusyImage, objForm.cmdDo.Image)
            Assert.True(objForm.cmdRevert.Enabled)
            ' the square's edges: 10 marks on each of its four sides, one corner shared
            Assert.Equal(39, CountPixels(objResult, objForm.ctlDark.BackColor))
            ' Every pixel that is not on the outline takes ctlLight's colour: 1200 - 39 = 1161.
            Assert.Equal(40 * 30 - 39, CountPixels(objResult, objForm.ctlLight.BackColor))
            Assert.Equal(objForm.ctlDark.BackColor.ToArgb, objResult.GetPixel(10, 10).ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub ColourButtonsSetColoursThroughDialogAndSliderSetsLineWidth()
        Using objForm As frmMain = StartMainForm()
            ' The picker's colour is set first, and the dialog is answered with OK, so each button
            ' takes that colour.
            objForm.colourPicker.Color = Color.Red
            Assert.Equal({"Color"}, AnswerDialogs(Sub() objForm.ctlDark.PerformClick(), Sub(f) f.DialogResult = DialogResult.OK))
            objForm.colourPicker.Color = Color.Yellow
            Assert.Equal({"Color"}, AnswerDialogs(Sub() objForm.ctlLight.PerformClick(), Sub(f) f.DialogResult = DialogResult.OK))
            Assert.Equal(Color.Red.ToArgb, objForm.ctlDark.BackColor.ToArgb)
            Assert.Equal(Color.Yellow.ToArgb, objForm.ctlLight.BackColor.ToArgb)
            objForm.ctlSizeBar.Value = 4
            ' The test expects slider value 4 to make ctlDark 23 pixels wide.
            RaiseOn(objForm.ctlSizeBar, "OnScroll", EventArgs.Empty)
            Assert.Equal(23, objForm.ctlDark.Width)
        End Using
    End Sub

    <Fact>
    Public Sub RevertShowsOriginalAgain()
        Using objForm As frmMain = StartMainForm()
            OpenFile(objForm, BlackSquare())
            Panchromate(objForm)
            objForm.cmdRevert.PerformClick()
            Dim objShown As New Bitmap(objForm.ctlImage.BackgroundImage)
            Assert.Equal(Color.Black.ToArgb, objShown.GetPixel(15, 15).ToArgb)
            Assert.Equal(Color.White.ToArgb, objShown.GetPixel(5, 5).ToArgb)
            Assert.False(objForm.cmdSave.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesNextFreeVersionBesideOriginalAndSaysSo()
        Using objForm As frmMain = StartMainForm()
            Dim strPath As String = BlackSquare()
            Dim strFolder As String = Path.GetDirectoryName(strPath)
            OpenFile(objForm, strPath)
            Panchromate(objForm)
            ' With cat_2 taken, the first save should write cat_1 and the second should skip to
            ' cat_3, leaving cat_2's text unchanged.
            File.WriteAllText(Path.Combine(strFolder, "cat_2.png"), "taken")
            Assert.Equal({"Success"}, AnswerDialogs(Sub() objForm.cmdSave.PerformClick(), Sub(f) f.Close()))
            Using objSaved As New Bitmap(Path.Combine(strFolder, "cat_1.png"))
                Assert.Equal(objForm.ctlDark.BackColor.ToArgb, objSaved.GetPixel(10, 10).ToArgb)
            End Using
            Assert.Equal({"Success"}, AnswerDialogs(Sub() objForm.cmdSave.PerformClick(), Sub(f) f.Close()))
            Assert.True(File.Exists(Path.Combine(strFolder, "cat_3.png")))
            Assert.Equal("taken", File.ReadAllText(Path.Combine(strFolder, "cat_2.png")))
        End Using
    End Sub

    <Fact>
    Public Sub CopyPutsAnImageOnClipboard()
        Using objForm As frmMain = StartMainForm()
            OpenFile(objForm, BlackSquare())
            Panchromate(objForm)
            ' Text is put on the clipboard first, so its absence after Copy shows that Copy
            ' replaced it.
            Clipboard.SetText("before")
            objForm.cmdCopy.PerformClick()
            ' Mono's clipboard gives back no image to its own process, only that it holds one
            Assert.True(Clipboard.ContainsImage())
            Assert.False(Clipboard.ContainsText())
        End Using
    End Sub

    <Fact>
    Public Sub ResizeCentresSmallImageAndZoomsLargeOne()
        Using objForm As frmMain = StartMainForm()
            ' At the minimum size, a 400 by 300 image is zoomed; at 900 by 700 it is expected to
            ' be centred at its own size.
            OpenFile(objForm, MakeImage(400, 300, Sub(g) g.Clear(Color.Gray)))
            Assert.Equal(ImageLayout.Zoom, objForm.ctlImage.BackgroundImageLayout)
            objForm.Size = New Size(900, 700)
            Application.DoEvents()
            Assert.Equal(ImageLayout.Center, objForm.ctlImage.BackgroundImageLayout)
            objForm.Size = objForm.MinimumSize
            Application.DoEvents()
            Assert.Equal(ImageLayout.Zoom, objForm.ctlImage.BackgroundImageLayout)
        End Using
    End Sub

End Class
