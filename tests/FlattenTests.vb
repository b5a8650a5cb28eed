''' <summary>
''' Tests the colour modes of the Do run by painting small PNGs, opening them through the Open
''' dialog, clicking Do and reading pixels of the image shown afterwards. Flatten paints each colour
''' as a four-pixel band and samples one pixel inside each band, so one call checks several colours
''' at once. With chkDebug on, the shown image holds the flattened colours; with it off, edges are
''' drawn in ctlDark's colour. Tests that change My.Settings undo the change with Reload in Finally,
''' because the settings object is shared by every test in the assembly.
''' </summary>
Public Class FlattenTests

    ''' <summary>
    ''' Opens a strip of the given colours, four pixels wide each, runs the chosen mode with
    ''' chkDebug on (the flattened image is shown) and returns what each colour became, as ARGB values.
    ''' </summary>
    Private Shared Function Flatten(ByVal pMode As Func(Of frmMain, RadioButton), ByVal ParamArray pobjColours() As Color) As Integer()
        Using objForm As frmMain = StartMainForm()
            ' Each band is four pixels wide and the strip is two pixels high, so band i covers
            ' columns i*4 to i*4+3; for example, the third colour fills columns 8 to 11.
            OpenFile(objForm, MakeImage(pobjColours.Length * 4, 2, Sub(g)
                                                                         For intIndex As Integer = 0 To pobjColours.Length - 1
                                                                             g.FillRectangle(New SolidBrush(pobjColours(intIndex)), intIndex * 4, 0, 4, 2)
                                                                         Next
                                                                     End Sub))
            ' pMode picks the radio button from this new form, since the button that is checked
            ' must belong to the form that runs.
            pMode(objForm).Checked = True
            objForm.chkDebug.Checked = True
            Dim objResult As Bitmap = Panchromate(objForm)
            ' Reading x = i*4+1 on row 0 stays inside band i, away from its edges; for seven
            ' colours this reads columns 1, 5, 9 and so on up to 25.
            Return Enumerable.Range(0, pobjColours.Length).Select(Function(i) objResult.GetPixel(i * 4 + 1, 0).ToArgb).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub SimpleModeKeepsBlackAndWhiteAndOutlinesWhatIsNear()
        Using objForm As frmMain = StartMainForm()
            ' white, a light grey square, and a black rectangle holding a dark blue one
            OpenFile(objForm, MakeImage(60, 40, Sub(g)
                                                     g.FillRectangle(New SolidBrush(Color.FromArgb(200, 200, 200)), 5, 5, 10, 10)
                                                     g.FillRectangle(Brushes.Black, 30, 5, 25, 30)
                                                     g.FillRectangle(New SolidBrush(Color.FromArgb(0, 0, 139)), 35, 10, 10, 10)
                                                 End Sub))
            objForm.rdoBlackWhite.Checked = True
            Dim objResult As Bitmap = Panchromate(objForm)
            ' With chkDebug off, the test expects ctlDark's colour at the left edges of the grey
            ' square (5, 8), of the black rectangle (30, 20) and of the blue square inside it (35,
            ' 15), so an edge between two dark colours is marked as well.
            Dim intLine As Integer = objForm.ctlDark.BackColor.ToArgb
            Assert.Equal(intLine, objResult.GetPixel(5, 8).ToArgb)
            Assert.Equal(intLine, objResult.GetPixel(30, 20).ToArgb)
            Assert.Equal(intLine, objResult.GetPixel(35, 15).ToArgb)
            ' Run again with the debug view: white and black stay as they are, grey 200 is
            ' expected as LightYellow, and (0, 0, 139) as DarkBlue.
            objForm.chkDebug.Checked = True
            objResult = Panchromate(objForm)
            Assert.Equal({Color.White.ToArgb, Color.LightYellow.ToArgb, Color.Black.ToArgb, Color.DarkBlue.ToArgb},
                         {objResult.GetPixel(1, 1).ToArgb, objResult.GetPixel(8, 8).ToArgb, objResult.GetPixel(32, 30).ToArgb, objResult.GetPixel(40, 15).ToArgb})
        End Using
    End Sub

    <Fact>
    Public Sub StandardModeCutsOffLightAndDarkAndPicksStrongestChannelBetween()
        ' Very light and very dark greys become White and DarkBlue. Between them, the strongest
        ' channel is set to 200 and the others to 50. Ties go to the first channel in red, green,
        ' blue order: grey 128 gives red, and (60, 150, 150) gives green.
        Dim intResult() As Integer = Flatten(Function(f) f.rdoColour,
                                           Color.FromArgb(240, 240, 240), Color.FromArgb(20, 20, 20), Color.FromArgb(200, 60, 60),
                                           Color.FromArgb(60, 200, 60), Color.FromArgb(60, 60, 200), Color.FromArgb(128, 128, 128), Color.FromArgb(60, 150, 150))
        Assert.Equal({Color.White, Color.DarkBlue, Color.FromArgb(200, 50, 50), Color.FromArgb(50, 200, 50), Color.FromArgb(50, 50, 200),
                      Color.FromArgb(200, 50, 50), Color.FromArgb(50, 200, 50)}.Select(Function(c) c.ToArgb), intResult)
    End Sub

    <Fact>
    Public Sub DetailedModeCutsOffLightAndDarkAndSplitsEachChannelBetween()
        ' Between the light and dark cut-offs, each channel is set on its own to 150 or 50.
        ' Splitting at 128 fits both cases: (200, 100, 130) gives (150, 50, 150), and (127, 128,
        ' 0) gives (50, 150, 50).
        Dim intResult() As Integer = Flatten(Function(f) f.rdoColour2,
                                           Color.FromArgb(240, 240, 240), Color.FromArgb(20, 20, 20), Color.FromArgb(200, 100, 130), Color.FromArgb(127, 128, 0))
        Assert.Equal({Color.White, Color.Black, Color.FromArgb(150, 50, 150), Color.FromArgb(50, 150, 50)}.Select(Function(c) c.ToArgb),
                     intResult)
    End Sub

    <Fact>
    Public Sub WithoutDefaultBrightnessStandardAndDetailedTakeThresholdsFromSettings()
        Dim objSettings As Global.Panchromatic.Settings = Global.Panchromatic.My.Settings
        Try
            ' With the default brightness off, the thresholds are read from these string lists.
            ' Darkness 0 falls below the first threshold of both lists, darkness 45 falls between
            ' two thresholds, and darkness 100 falls above the last one.
            objSettings("UseDefaultModeBrightness") = False
            objSettings("Mode2BrightnessThresholds") = New Specialized.StringCollection From {"30", "60"}
            objSettings("Mode3BrightnessThresholds") = New Specialized.StringCollection From {"10", "50", "90"}
            ' darkness 0, 45 and 100
            Dim objColours() As Color = {Color.White, Color.FromArgb(140, 140, 140), Color.Black}
            Assert.Equal({Color.FromArgb(130, 30, 70), Color.FromArgb(160, 60, 40), Color.FromArgb(0, 0, 0)}.Select(Function(c) c.ToArgb),
                         Flatten(Function(f) f.rdoColour, objColours))
            Assert.Equal({Color.FromArgb(110, 10, 90), Color.FromArgb(150, 50, 50), Color.FromArgb(0, 0, 0)}.Select(Function(c) c.ToArgb),
                         Flatten(Function(f) f.rdoColour2, objColours))
        Finally
            ' Reload drops the values set above, even when an assertion fails, so later tests see
            ' the stored settings.
            objSettings.Reload()
        End Try
    End Sub

    <Fact>
    Public Sub ThresholdThatIsNoNumberEndsTheRunWithTheErrorAndTheFormReset()
        Dim objSettings As Global.Panchromatic.Settings = Global.Panchromatic.My.Settings
        Try
            objSettings("UseDefaultModeBrightness") = False
            ' "x" cannot be read as a number, so the run is expected to stop with a message
            ' instead of a result.
            objSettings("Mode2BrightnessThresholds") = New Specialized.StringCollection From {"x"}
            Using objForm As frmMain = StartMainForm()
                OpenFile(objForm, MakeImage(4, 2, Sub(g) g.Clear(Color.Gray)))
                ' Do is clicked inside AnswerDialogs so its timer closes the error message.
                ' Pumping for 2.5 seconds gives the failing run time to show that message.
                Dim lstCaptions As List(Of String) = AnswerDialogs(Sub()
                                                                        objForm.cmdDo.PerformClick()
                                                                        Pump(2.5)
                                                                    End Sub, Sub(f) f.Close())
                ' The test expects exactly one dialog, the error message, and a form set back so
                ' that Do can be clicked again while Save stays off.
                Assert.Equal(1, lstCaptions.Count)
                Assert.False(objForm.tmrUpdate.Enabled, "the preview timer still runs")
                Assert.True(objForm.cmdDo.Enabled)
                Assert.False(objForm.cmdSave.Enabled)
            End Using
        Finally
            objSettings.Reload()
        End Try
    End Sub

    <Fact>
    Public Sub OnlyChangeOfModeOrImageFlattensAgain()
        Dim objSettings As Global.Panchromatic.Settings = Global.Panchromatic.My.Settings
        Try
            Using objForm As frmMain = StartMainForm()
                ' darkness 45: Standard's default gives red, its default thresholds (150, 50, 50)
                Dim strPath As String = MakeImage(4, 2, Sub(g) g.Clear(Color.FromArgb(140, 140, 140)))
                OpenFile(objForm, strPath)
                objForm.chkDebug.Checked = True
                Assert.Equal(Color.FromArgb(200, 50, 50).ToArgb, Panchromate(objForm).GetPixel(1, 1).ToArgb)
                ' Changing the settings, the line colour and the line size is not enough: the next
                ' run must still give the default red.
                objSettings("UseDefaultModeBrightness") = False
                objForm.ctlDark.BackColor = Color.Green
                objForm.ctlSizeBar.Value = 3
                Assert.Equal(Color.FromArgb(200, 50, 50).ToArgb, Panchromate(objForm).GetPixel(1, 1).ToArgb)
                ' Switching modes away and back makes the run read the settings again, and the
                ' stored thresholds now give (150, 50, 50).
                objForm.rdoColour2.Checked = True
                objForm.rdoColour.Checked = True
                Assert.Equal(Color.FromArgb(150, 50, 50).ToArgb, Panchromate(objForm).GetPixel(1, 1).ToArgb)
                ' After the defaults are restored, opening the same file again is what brings back
                ' (200, 50, 50).
                objSettings.Reload()
                OpenFile(objForm, strPath)
                Assert.Equal(Color.FromArgb(200, 50, 50).ToArgb, Panchromate(objForm).GetPixel(1, 1).ToArgb)
            End Using
        Finally
            objSettings.Reload()
        End Try
    End Sub

    ''' <summary>
    ''' Expected counts for each slider position: size 2 lights 4 pixels over 2 columns, and size 5
    ''' lights 32 pixels over 6 columns.
    ''' </summary>
    <Theory>
    <InlineData(1, 1, 1)>
    <InlineData(2, 4, 2)>
    <InlineData(3, 5, 3)>
    <InlineData(4, 12, 4)>
    <InlineData(5, 32, 6)>
    Public Sub LineSizeFromSliderGivesEachMarkItsShape(ByVal pintSize As Integer, ByVal pintPixels As Integer, ByVal pintSpan As Integer)
        Using objForm As frmMain = StartMainForm()
            ' one black pixel on white: one mark at (10, 10)
            OpenFile(objForm, MakeImage(21, 21, Sub(g) g.FillRectangle(Brushes.Black, 10, 10, 1, 1)))
            objForm.ctlSizeBar.Value = pintSize
            Dim objResult As Bitmap = Panchromate(objForm)
            Assert.Equal(pintPixels, CountPixels(objResult, objForm.ctlDark.BackColor))
            Dim intLine As Integer = objForm.ctlDark.BackColor.ToArgb
            ' This list holds the columns that contain any line-coloured pixel. Its length is the
            ' mark's width, and it must include column 10, so the mark covers the source pixel.
            Dim lstColumns As List(Of Integer) = Enumerable.Range(0, 21).Where(Function(x) Enumerable.Range(0, 21).Any(Function(y) objResult.GetPixel(x, y).ToArgb = intLine)).ToList()
            Assert.Equal(pintSpan, lstColumns.Count)
            Assert.Contains(10, lstColumns)
        End Using
    End Sub

End Class
