Imports System.Threading

Public Class frmMain

#Region "Declarations"

    ''' <summary>
    ''' The worker sets this state and the UI timer reads it to pick which bitmap to preview.
    ''' Finished is what makes the timer stop and re-enable input.
    ''' </summary>
    Private Enum PanState
        Original = 0
        Flattening = 1
        Outlining = 2
        Finished = 3
    End Enum

    ''' <summary>
    ''' Set when an image loads and when the mode changes, and cleared only after a flatten
    ''' completes. Runs that change only colours or line size reuse objQIFlattened.
    ''' </summary>
    Private blnIsFlattenNeeded As Boolean

    'lock to prevent more than one thread accessing critical resource at a time
    Private objLock As New Object

    'lock to define whether another thread is accessing the resource
    Private blnWait As Boolean = False

    'name of the file selected for editing
    Private strFileName As String = String.Empty

    'holds the original image for reverting to
    Dim imgOriginalImage As Image

    'the position of the movable splitter in the image
    Private intSplitterCursor As Integer

    'the version of the image being saved(prevents overwriting)
    Private intFileVersion As Integer = 0

    'the width in pixels of the lines to draw
    Private intLineSize As Integer = 1

    'references to bitmaps for processing non-UI thread
    Private objQIOriginal As QuikImage   'to start
    Private objQIFlattened As QuikImage  'after flattening
    Private objQIOutlined As QuikImage   'after outlining

    Private intSplitRed As Integer
    Private intSplitGreen As Integer
    Private intSplitBlue As Integer
    Private objColourLight As Color
    Private objColourDark As Color
    Private intFaderPoint As Integer
    Private eState As PanState = PanState.Original

#End Region

#Region "Methods"

    Private Sub LoadImage(ByVal pstrPath As String)

        Try

            'show the image in the ctlImage control
            If Not String.IsNullOrEmpty(pstrPath) Then

                'check this is an image file
                If Not pstrPath.Contains(".") Then
                    ' AddNumberToFile inserts the version before the last "." of the path, so a
                    ' path with no "." is refused here.
                    Throw New Exception("File name does not contain full stop to denote file type")
                End If

                'store its filename for saving later
                strFileName = pstrPath

                'load image from file location
                Dim imgPrevious As Image = imgOriginalImage
                imgOriginalImage = New Bitmap(pstrPath)

                'assign image to control
                ctlImage.BackgroundImage = imgOriginalImage

                'the previous image is no longer shown, so release it and its file
                If imgPrevious IsNot Nothing Then imgPrevious.Dispose()

                'needed to keep the GUI updated from the current thread
                Application.DoEvents()

                'detect size of image and set the corresponding SizeMode
                'property of the control [either stretch/zoom Or center]
                SetImageSize()

                Application.DoEvents()

                'store bitmaps for processing
                objQIOriginal = New QuikImage(imgOriginalImage)
                ' Three separate images: flattened and outlined start as clones, so worker writes
                ' leave imgOriginalImage intact for Revert.
                Application.DoEvents()

                'the other images to be used are initially a copy of 
                'the original image [then processed from there]
                objQIFlattened = New QuikImage(CType(imgOriginalImage.Clone, Image), True)
                Application.DoEvents()
                objQIOutlined = New QuikImage(CType(imgOriginalImage.Clone, Image), True)
                Application.DoEvents()

                'enable user friendly flow of the application by
                'making sure image is flattened before outlining happens
                blnIsFlattenNeeded = True

                'enable all buttons right now
                SetButtonEnabledState(True)

                'revert and save cant be done until proccessing is done
                'once processing is done,they should be re-enabled
                cmdRevert.Enabled = False
                cmdSave.Enabled = False

                'remove tool tip from the charting control so it doesnt mess up the display
                tipTool.SetToolTip(ctlImage, "")

            End If

        Catch ex As Exception
            'file load probably failed,so reset the form
            MessageBox.Show(String.Format("The file:{0} could not be loaded. Please ensure the file is a valid image file.", pstrPath), "Issue", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Reset()
        End Try

    End Sub

    ''' <summary>
    ''' Centers only when the image is strictly smaller in both directions. A 600x100 image in a
    ''' 545x222 control is zoomed. Also called on every form resize.
    ''' </summary>
    Private Sub SetImageSize()

        'set the sizemode of the pic box to stretch the image to fit it, or
        'center it if it is too small to need stretching
        Dim objImage As Image = ctlImage.BackgroundImage

        'if the image is smaller than the ctlImage control in both height and width...
        If objImage.Height < ctlImage.Height AndAlso objImage.Width < ctlImage.Width Then
            'center it...
            ctlImage.BackgroundImageLayout = ImageLayout.Center
        Else
            'else stretch it to fit
            ctlImage.BackgroundImageLayout = ImageLayout.Zoom
        End If

    End Sub

    ''' <summary>
    ''' Locks the mode radios and icons during a run so the mode cannot change mid-flatten. The size
    ''' bar and colour buttons stay live, but their values were already copied in cmdDo_Click.
    ''' </summary>
    Private Sub SetButtonEnabledState(ByVal pblnEnabled As Boolean)

        cmdCopy.Enabled = pblnEnabled
        cmdOpen.Enabled = pblnEnabled
        cmdRevert.Enabled = pblnEnabled
        cmdSave.Enabled = pblnEnabled
        cmdDo.Enabled = pblnEnabled
        ctlIcon1.Enabled = pblnEnabled
        rdoBlackWhite.Enabled = pblnEnabled
        ctlIcon2.Enabled = pblnEnabled
        rdoColour.Enabled = pblnEnabled
        ctlIcon3.Enabled = pblnEnabled
        rdoColour2.Enabled = pblnEnabled

    End Sub


    ''' <summary>
    ''' Each channel is split at 128 into 50 or 150, giving eight colours; (200, 100, 130) becomes
    ''' (150, 50, 150). Never returns 0 or 255, so results stay distinct from pure black and white.
    ''' </summary>
    Private Function Get8Colour(ByVal pobjColour As Color) As Color

        Dim intRed As Integer
        Dim intGreen As Integer
        Dim intBlue As Integer

        If pobjColour.R < 128 Then
            intRed = 50
        Else
            intRed = 150
        End If

        If pobjColour.G < 128 Then
            intGreen = 50
        Else
            intGreen = 150
        End If

        If pobjColour.B < 128 Then
            intBlue = 50
        Else
            intBlue = 150
        End If

        Return Color.FromArgb(intRed, intGreen, intBlue)

    End Function

    ''' <summary>
    ''' The strongest channel picks red, green or blue. Ties favour red over the others, and green
    ''' over blue, so a grey such as (90, 90, 90) becomes red.
    ''' </summary>
    Private Function Get3Colour(ByVal pobjColour As Color) As Color

        If pobjColour.R >= pobjColour.G Then
            If pobjColour.R >= pobjColour.B Then
                Return Color.FromArgb(200, 50, 50)
            End If
            If pobjColour.B >= pobjColour.G Then
                Return Color.FromArgb(50, 50, 200)
            End If
            Return Color.FromArgb(50, 200, 50)
        End If

        If pobjColour.G >= pobjColour.B Then
            Return Color.FromArgb(50, 200, 50)
        End If
        Return Color.FromArgb(50, 50, 200)

    End Function

    Private Function FlattenColour(ByVal pobjColour As Color) As Color

        Dim intBlue As Integer
        If intSplitBlue = 0 Then
            intBlue = 0
        Else
            intBlue = CInt(pobjColour.B / (255 / intSplitBlue))
            intBlue = Math.Min(255, CInt(pobjColour.B / intSplitBlue) * intSplitBlue)
        End If

        Dim intGreen As Integer
        If intSplitGreen = 0 Then
            intGreen = 0
        Else
            intGreen = 0
        End If

        Dim intRed As Integer
        If intSplitRed = 0 Then
            intRed = 0
        Else
            intRed = 0
        End If

        Return Color.FromArgb(intRed, intGreen, intBlue)

    End Function

#End Region

    Private Sub cmdDo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDo.Click

        Try

            eState = PanState.Original
            ' Read here on the UI thread; DrawBit reads intLineSize from the worker.
            intLineSize = ctlSizeBar.Value

            'show the Do button as busy
            cmdDo.Image = My.Resources.apps_32

            'disable user input while processing
            SetButtonEnabledState(False)

            ' Colours are copied into fields here on the UI thread; the worker reads only these
            ' fields.
            objColourDark = ctlDark.BackColor
            objColourLight = ctlLight.BackColor

            'process the image on another thread and keep the display updated
            Dim objThread As New Thread(AddressOf HandlePanc)
            ' The preview refreshes once a second while the worker runs.
            tmrUpdate.Interval = 1000
            tmrUpdate.Start()
            objThread.Start()

        Catch ex As Exception
            MessageBox.Show("An error has occured. " & ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Reset()
        End Try

    End Sub

    Private Sub HandlePanc()

        Try

            'only flatten again if the mode or the image has changed
            If blnIsFlattenNeeded Then
                eState = PanState.Flattening
                DoColourFlatten()
                ' Cleared only after DoColourFlatten returns, so a run that throws flattens again
                ' next time.
                blnIsFlattenNeeded = False
            End If

            objQIOutlined = New QuikImage(objQIFlattened.Image)
            eState = PanState.Outlining
            DoOutlining()
            ' Set last; the timer tick acts on it.
            eState = PanState.Finished

        Catch ex As Exception
            'the form and its timer belong to the UI thread, so report and reset there
            Me.Invoke(Sub()
                          tmrUpdate.Stop()
                          MessageBox.Show(ex.ToString)
                          Reset()
                      End Sub)
        End Try

    End Sub

    ''' <summary>
    ''' Scans from the bottom-right corner. Every branch writes its pixel, so the whole flattened
    ''' image is rewritten from the original.
    ''' </summary>
    Private Sub DoColourFlatten()

        'takes the image and flattens the colours in it according to set
        'parameters and then updates the quimagaes to reflect this

        objQIFlattened = New QuikImage(CType(imgOriginalImage.Clone, Image), True)

        For intY As Integer = objQIOriginal.Height - 1 To 0 Step -1

            For intX As Integer = objQIOriginal.Width - 1 To 0 Step -1

                Try

                    ' This lock and the blnWait flag are shared with tmrUpdate_Tick, so the
                    ' preview is never handed a bitmap while a pixel is being written. Taking it
                    ' per pixel lets the timer get in between pixels instead of waiting for the
                    ' whole pass.
                    Monitor.Enter(objLock)
                    While blnWait
                        Monitor.Wait(objLock)
                    End While

                    blnWait = True

                    If rdoBlackWhite.Checked = True Then

                        If objQIOriginal.GetPixel(intX, intY).ToArgb = Color.Black.ToArgb Then
                            objQIFlattened.SetPixel(intX, intY, Color.Black)
                        ElseIf objQIOriginal.GetPixel(intX, intY).ToArgb = Color.White.ToArgb Then
                            objQIFlattened.SetPixel(intX, intY, Color.White)
                        Else
                            ' Black and white pass through; everything else splits at darkness 50,
                            ' so this mode yields at most four colours.
                            If objQIOriginal.GetDarkness(intX, intY) < 50 Then
                                objQIFlattened.SetPixel(intX, intY, Color.LightYellow)
                            Else
                                objQIFlattened.SetPixel(intX, intY, Color.DarkBlue)
                            End If
                        End If

                    ElseIf rdoColour.Checked = True Then

                        If My.Settings.UseDefaultModeBrightness Then

                            ' Between the two cut-offs Get3Colour applies, so this mode yields at
                            ' most five colours.
                            If objQIOriginal.GetDarkness(intX, intY) < 20 Then
                                objQIFlattened.SetPixel(intX, intY, Color.White)
                            ElseIf objQIOriginal.GetDarkness(intX, intY) > 80 Then
                                objQIFlattened.SetPixel(intX, intY, Color.DarkBlue)
                            Else
                                objQIFlattened.SetPixel(intX, intY, Get3Colour(objQIOriginal.GetPixel(intX, intY)))
                            End If

                        Else

                            Dim blnDone As Boolean = False

                            'loop through the brightness thresholds in order of increasing strength
                            'exiting if a value is found to be below the image brightess thresholds
                            'or using the default value (the last one)
                            For Each strBrightness As String In My.Settings.Mode2BrightnessThresholds

                                ' A non-numeric entry throws here; the exception ends the whole
                                ' run through the catch in HandlePanc.
                                Dim intBrightness As Integer = CType(strBrightness, Integer)

                                'if haven't already found a match and threshold is higher than this pixel's brightness
                                If blnDone = False AndAlso objQIOriginal.GetDarkness(intX, intY) < intBrightness Then
                                    objQIFlattened.SetPixel(intX, intY, Color.FromArgb(100 + intBrightness, intBrightness, 100 - intBrightness))
                                    blnDone = True
                                End If

                            Next

                            'black if no match was found
                            If blnDone = False Then
                                ' Reached when the darkness is at or above every threshold, or
                                ' when the list is empty.
                                objQIFlattened.SetPixel(intX, intY, Color.Black)
                            End If

                        End If

                    ElseIf rdoColour2.Checked = True Then

                        If My.Settings.UseDefaultModeBrightness Then

                            ' With white, black and Get8Colour, this mode yields at most ten
                            ' colours.
                            If objQIOriginal.GetDarkness(intX, intY) < 15 Then
                                objQIFlattened.SetPixel(intX, intY, Color.White)
                            ElseIf objQIOriginal.GetDarkness(intX, intY) > 85 Then
                                objQIFlattened.SetPixel(intX, intY, Color.Black)
                            Else
                                objQIFlattened.SetPixel(intX, intY, Get8Colour(objQIOriginal.GetPixel(intX, intY)))
                            End If

                        Else

                            Dim blnDone As Boolean = False

                            'loop through the brightness thresholds in order of increasing strength
                            'exiting if a value is found to be below the image brightess thresholds
                            'or using the default value (the last one)
                            For Each strBrightness As String In My.Settings.Mode3BrightnessThresholds

                                Dim intBrightness As Integer = CType(strBrightness, Integer)

                                'if haven't already found a match and threshold is higher than this pixel's brightness
                                If blnDone = False AndAlso objQIOriginal.GetDarkness(intX, intY) < intBrightness Then
                                    objQIFlattened.SetPixel(intX, intY, Color.FromArgb(100 + intBrightness, intBrightness, 100 - intBrightness))
                                    blnDone = True
                                End If

                            Next

                            'black if no match was found
                            If blnDone = False Then
                                objQIFlattened.SetPixel(intX, intY, Color.Black)
                            End If

                        End If

                    End If

                Finally
                    ' Released in Finally so a failing SetPixel can never leave the timer tick
                    ' waiting forever on blnWait.
                    blnWait = False
                    Monitor.PulseAll(objLock)
                    Monitor.Exit(objLock)
                End Try

            Next

        Next

    End Sub

    ''' <summary>
    ''' Works in three passes: fill with the background colour, then scan each column, then each
    ''' row. Changes are detected only in objQIFlattened, so lines drawn into objQIOutlined never
    ''' create new changes.
    ''' </summary>
    Private Sub DoOutlining()

        Dim intEachColourCount As Integer = 0
        Dim objPixelColour As Color
        Dim objPotentialPixelColour As Color

        'once the image has been flattened, there will be nice areas of solid colour

        'draw the background on the outline bitmap in the same colour as the image
        'colour analysis bitmap so that when it is drawn onto, lines will not
        'mess up the colour analysis

        For intX As Integer = 0 To objQIOutlined.Width - 1

            For intY As Integer = 0 To objQIOutlined.Height - 1

                Try

                    Monitor.Enter(objLock)
                    While blnWait
                        Monitor.Wait(objLock)
                    End While

                    blnWait = True

                    objQIOutlined.SetPixel(intX, intY, objColourLight)

                Finally
                    blnWait = False
                    Monitor.PulseAll(objLock)
                    Monitor.Exit(objLock)
                End Try

            Next

        Next

        'scan across each line and when a difference in colours is detected,
        'put a line down from the upper limit of the difference (the previous pixel)
        'to the number of pixels of the earlier colour as determined by the count
        'variable

        'make sure to begin on the first line, and the first pixel of it [start from  0]

        'scan along the top
        For intX As Integer = 0 To objQIOriginal.Width - 1

            'detect the colour of the pixel above the current one for the crossover 
            objPotentialPixelColour = objQIFlattened.GetPixel(intX, 1)
            intEachColourCount = 0

            ' A line is drawn only when the colour changes after at least one repeat. For a column
            ' A, A, B the mark goes on the B pixel. For A, B, A the count is zero at the second
            ' change, so no second mark is made.
            For intY As Integer = 0 To objQIOriginal.Height - 1

                objPixelColour = objQIFlattened.GetPixel(intX, intY)

                Try

                    Monitor.Enter(objLock)
                    While blnWait
                        Monitor.Wait(objLock)
                    End While

                    blnWait = True

                    'if a transition colour is found
                    If Not objPixelColour.Equals(objPotentialPixelColour) Then

                        'if the new colour has touched the previous colour
                        If intEachColourCount Then

                            'draw a line from the point of the transition
                            'to the border of the old colour and the new colour
                            DrawBit(intY, intX, objQIOutlined, objColourDark)

                        End If

                        'update the count and the potential colour pixel
                        objPotentialPixelColour = objQIFlattened.GetPixel(intX, intY)
                        ' Resetting here means a run one pixel long never triggers a line of its
                        ' own.
                        intEachColourCount = 0

                    Else
                        intEachColourCount += 1
                    End If

                Finally
                    blnWait = False
                    Monitor.PulseAll(objLock)
                    Monitor.Exit(objLock)
                End Try

            Next

        Next

        'and now scan down the side...
        'scan across each line and when a difference in colours is detected,
        'put a line down from the upper limit of the difference (the previous pixel)
        'to the number of pixels of the earlier colour as determined by the count
        'variable

        'make sure to begin on the first line, and the first pixel of it [start from  0]

        'scan along the the side
        For intY As Integer = 0 To objQIOriginal.Height - 1

            'detect the colour of the pixel above the current one for the crossover 
            objPotentialPixelColour = objQIFlattened.GetPixel(1, intY)
            intEachColourCount = 0

            For intX As Integer = 0 To objQIOriginal.Width - 1

                objPixelColour = objQIFlattened.GetPixel(intX, intY)

                Try

                    Monitor.Enter(objLock)
                    While blnWait
                        Monitor.Wait(objLock)
                    End While

                    blnWait = True

                    'if a transition colour is found
                    If Not objPixelColour.Equals(objPotentialPixelColour) Then

                        'if the new colour has touched the previous colour
                        If intEachColourCount Then

                            'draw a line from the point of the transition
                            'to the border of the old colour and the new colour

                            DrawBit(intY, intX, objQIOutlined, objColourDark)
                        End If

                        'update the count and the potential colour pixel
                        objPotentialPixelColour = objQIFlattened.GetPixel(intX, intY)
                        intEachColourCount = 0

                    Else
                        intEachColourCount += 1
                    End If

                Finally
                    blnWait = False
                    Monitor.PulseAll(objLock)
                    Monitor.Exit(objLock)
                End Try

            Next

        Next

    End Sub

    'when the program is processing, keeps changes to the photo visible, and when completed,enables form behaviour
    Private Sub tmrUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdate.Tick

        'dont allow another thread to access critical resource
        Try

            Monitor.Enter(objLock)
            While blnWait
                Monitor.Wait(objLock)
            End While

            'tell other threads this resource is accesed
            blnWait = True

            Try

                ' Failures while swapping the preview are swallowed, so the Finished check and the
                ' lock release below still run.
                Select Case eState

                    Case PanState.Original
                        ctlImage.BackgroundImage = CType(imgOriginalImage.Clone, Image)

                    Case PanState.Flattening
                        ctlImage.BackgroundImage = objQIFlattened.Image

                    Case PanState.Outlining
                        ctlImage.BackgroundImage = objQIOutlined.Image

                End Select

            Catch ex As Exception
                'do nothing
            End Try

            If eState = PanState.Finished Then

                'show final result of operations
                If chkDebug.Checked Then
                    ' chkDebug is created hidden, so by default the outline result is shown.
                    ctlImage.BackgroundImage = objQIFlattened.Image
                Else
                    ctlImage.BackgroundImage = objQIOutlined.Image
                End If

                'enable revert and save if process has just finished
                cmdRevert.Enabled = True
                cmdSave.Enabled = True

                'reset the image of the Do button to seem not to be busy anymore
                cmdDo.Image = My.Resources.wiz_32

                'enable user input
                SetButtonEnabledState(True)

                'no need to keep monitoring...
                tmrUpdate.Stop()

            End If

        Catch ex As Exception

        Finally

            'release another thread to access the resource
            blnWait = False
            ' Always released, including on the tick that stops the timer.
            Monitor.PulseAll(objLock)
            Monitor.Exit(objLock)

        End Try

    End Sub

    ''' <summary>
    ''' Takes y before x, and both callers pass (intY, intX) in that order. The trackbar limits the
    ''' size to 1 to 5; any other value draws nothing.
    ''' </summary>
    Private Sub DrawBit(ByVal pintY As Integer, ByVal pintX As Integer, ByVal pobjQuickImage As QuikImage, _
        ByVal pobjColour As Color)

        'draws a block of pixels of the size selected on a given quick image
        'it does not check the colour passed, but the calling code should

        'draw a line of size (1)
        If intLineSize = 1 Then
            Try
                'draw a simple pixel
                pobjQuickImage.SetPixel(pintX, pintY, pobjColour)
            Catch
            End Try

            'draw a line of size (2) down and to the right
        ElseIf intLineSize = 2 Then

            Try : pobjQuickImage.SetPixel(pintX, pintY, pobjColour) : Catch : End Try
            Try : pobjQuickImage.SetPixel(pintX + 1, pintY, pobjColour) : Catch : End Try
            Try : pobjQuickImage.SetPixel(pintX, pintY + 1, pobjColour) : Catch : End Try
            Try : pobjQuickImage.SetPixel(pintX + 1, pintY + 1, pobjColour) : Catch : End Try

            'draw a line of size (3) cross shape
        ElseIf intLineSize = 3 Then
            pobjQuickImage.SetPixel(pintX, pintY, pobjColour)

            Try : pobjQuickImage.SetPixel(pintX - 1, pintY, pobjColour) : Catch : End Try
            Try : pobjQuickImage.SetPixel(pintX + 1, pintY, pobjColour) : Catch : End Try
            Try : pobjQuickImage.SetPixel(pintX, pintY - 1, pobjColour) : Catch : End Try
            Try : pobjQuickImage.SetPixel(pintX, pintY + 1, pobjColour) : Catch : End Try

        ElseIf intLineSize = 4 Then

            'draw a square (movable or fixed position) of size (5)

            'draw in the surrounding squares
            Try

                ' Offsets -1 to 2 form a 4x4 block leaning down and to the right, minus its four
                ' corners: 12 pixels.
                For intYOff As Integer = -1 To 2
                    For intXOff As Integer = -1 To 2

                        'don't draw the corners
                        If Not (intYOff = -1 And intXOff = -1) _
                             AndAlso Not (intYOff = 2 And intXOff = 2) _
                             AndAlso Not (intYOff = 2 And intXOff = -1) _
                             AndAlso Not (intYOff = -1 And intXOff = 2) Then
                            Try : pobjQuickImage.SetPixel(pintX + intXOff, pintY + intYOff, pobjColour) : Catch : End Try
                        End If

                    Next
                Next

            Catch
            End Try

        ElseIf intLineSize = 5 Then

            'draw a square (movable or fixed position) of size (0)

            'draw in the surrounding squares
            Try

                ' Offsets -2 to 3 form a 6x6 block minus its four corners: 32 pixels.
                For intYOff As Integer = -2 To 3
                    For intXOff As Integer = -2 To 3

                        'don't draw the corners
                        If Not (intYOff = -2 And intXOff = -2) _
                             AndAlso Not (intYOff = 3 And intXOff = 3) _
                             AndAlso Not (intYOff = 3 And intXOff = -2) _
                             AndAlso Not (intYOff = -2 And intXOff = 3) Then

                            Try : pobjQuickImage.SetPixel(pintX + intXOff, pintY + intYOff, pobjColour) : Catch : End Try

                        End If

                    Next
                Next

            Catch
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Turns "C:\pics\cat.png" with 2 into "C:\pics\cat_2.png". Needs a "." in the name; LoadImage
    ''' ensures one.
    ''' </summary>
    Private Function AddNumberToFile(ByVal pintNumber As Integer, ByVal pstrFileName As String) As String

        'mark the next version of a filename passed in, as for example from images1.bmp into images1_2.bmp
        'to make sure the image is not saved over another image with the same name

        'figure out a name for this file version
        Dim intStopper As Integer = pstrFileName.LastIndexOf(".")
        Dim strNewFile As String = pstrFileName.Insert(intStopper, "_" & pintNumber.ToString)
        Return strNewFile

    End Function

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click

        'reset truth of line version changing
        'and load the file
        If openFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            eState = PanState.Original
            LoadImage(openFile.FileName)
        End If

    End Sub

    Private Sub frmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        SetImageSize()

    End Sub

    Private Sub cmdRevert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRevert.Click

        Reset()

    End Sub

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click

        'copy the image to the clipboard
        My.Computer.Clipboard.SetImage(New Bitmap(ctlImage.BackgroundImage))

    End Sub

    Private Sub Reset()

        ' Leaves eState and the timer as they are.
        ctlImage.BackgroundImage = imgOriginalImage
        SetButtonEnabledState(True)
        cmdSave.Enabled = False
        cmdDo.Image = My.Resources.wiz_32

    End Sub


    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Try

            Dim strSaveFile As String

            'keep adding versions untill the file does not exist, then save it...
            Do
                ' intFileVersion is never reset, so numbering carries on across images in one
                ' session. Names that already exist are skipped.
                intFileVersion += 1
                strSaveFile = AddNumberToFile(intFileVersion, strFileName)
            Loop Until Not IO.File.Exists(strSaveFile)

            'save the file to the filename with the version marked in it
            ctlImage.BackgroundImage.Save(strSaveFile)
            MessageBox.Show(String.Format("File has been saved {0}.", strSaveFile), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception

            MessageBox.Show(String.Format("An error occured :{0}. The file may not have been saved.", ex.Message), "Issue", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Reset()

        End Try

    End Sub

    Private Sub ctlImage_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ctlImage.DragDrop

        LoadImage(CType(e.Data.GetData(DataFormats.FileDrop), String())(0))

    End Sub

    Private Sub ctlImage_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ctlImage.DragEnter

        'accept a copy of dropped files
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub ctlDark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'choose the colour for the darkness creator
        If colourPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            ctlDark.BackColor = colourPicker.Color

        End If
    End Sub

    Private Sub ctlLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlLight.Click
        'choose the colour for the darkness creator
        If colourPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            ctlLight.BackColor = colourPicker.Color
        End If
    End Sub

#Region "Colour Wiz Buttons"

    Private Sub ctlLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlLogo.Click

        Dim objA As New about
        objA.ShowDialog()

    End Sub

    Private Sub lblLightColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'choose the colour for the lightening creator
        If colourPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            ctlLight.BackColor = colourPicker.Color
        End If

    End Sub

    Private Sub lblDarkColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'choose the colour for the darkness creator
        If colourPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            ctlDark.BackColor = colourPicker.Color
        End If

    End Sub

    Private Sub cmdLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'choose the colour for the darkness creator
        If colourPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            ctlLight.BackColor = colourPicker.Color
        End If

    End Sub

    Private Sub ctlDark_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlDark.Click

        'choose the colour for the darkness creator
        If colourPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            ctlDark.BackColor = colourPicker.Color
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Slider values 1 to 5 give widths 17 to 25.
    ''' </summary>
    Private Sub ctlSizeBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlSizeBar.Scroll

        'make the test color button follow the slider
        ctlDark.Width = 15 + ctlSizeBar.Value * 2

    End Sub

    Private Sub rdoColour_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoColour.CheckedChanged
        ' Only a mode change forces a new flatten; colour and size affect outlining alone.
        blnIsFlattenNeeded = True
    End Sub

    Private Sub rdoColour2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoColour2.CheckedChanged
        blnIsFlattenNeeded = True
    End Sub

    Private Sub rdoBlackWhite_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoBlackWhite.CheckedChanged
        blnIsFlattenNeeded = True
    End Sub

    ''' <summary>
    ''' Setting Checked raises CheckedChanged, so clicking an icon also marks a flatten as needed.
    ''' </summary>
    Private Sub ctlIcon1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlIcon1.Click

        rdoBlackWhite.Checked = True

    End Sub

    Private Sub ctlIcon2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlIcon2.Click

        rdoColour.Checked = True

    End Sub

    Private Sub ctlIcon3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlIcon3.Click

        rdoColour2.Checked = True

    End Sub

End Class
