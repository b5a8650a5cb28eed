Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives frmMain as a user would: its modal dialogs are answered from a timer, and a run of
''' the Do button is waited for by pumping the form's messages.
''' </summary>
Friend Module Helpers

    ''' <summary>
    ''' frmMain as the program makes it: My.Application's OnCreateMainForm, then shown.
    ''' </summary>
    Friend Function StartMainForm() As frmMain
        Dim objApplication As Object = Global.Panchromatic.My.MyProject.Application
        Dim objType As Type = GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase)
        objType.GetMethod("OnCreateMainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(objApplication, Nothing)
        Dim objForm As frmMain = CType(objType.GetProperty("MainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(objApplication), frmMain)
        objForm.Show()
        Application.DoEvents()
        Return objForm
    End Function

    ''' <summary>
    ''' Runs pShow and hands each modal dialog that opens meanwhile to the next of pAnswers, which
    ''' closes it; returns the dialogs' captions.
    ''' </summary>
    Friend Function AnswerDialogs(ByVal pShow As Action, ByVal ParamArray pAnswers() As Action(Of Form)) As List(Of String)
        Dim lstCaptions As New List(Of String)
        Dim lstAnswered As New List(Of Form)
        Dim objTimer As New Timer With {.Interval = 50}
        AddHandler objTimer.Tick, Sub()
                                      For Each objForm As Form In Application.OpenForms
                                          If objForm.Modal AndAlso Not lstAnswered.Contains(objForm) AndAlso lstCaptions.Count < pAnswers.Length Then
                                              lstAnswered.Add(objForm)
                                              lstCaptions.Add(objForm.Text)
                                              pAnswers(lstCaptions.Count - 1)(objForm)
                                              Exit For
                                          End If
                                      Next
                                  End Sub
        objTimer.Start()
        pShow()
        objTimer.Dispose()
        Return lstCaptions
    End Function

    ''' <summary>
    ''' Opens pstrPath through the Open button's file dialog; returns the captions of the file
    ''' dialog and of any message that follows.
    ''' </summary>
    Friend Function OpenFile(ByVal pobjForm As frmMain, ByVal pstrPath As String) As List(Of String)
        pobjForm.openFile.FileName = pstrPath
        ' Mono's dialog makes thumbnails of the file's folder on a thread that waits for the UI
        ' thread, and can deadlock when accepted before they are made, so it stays open a while.
        Return AnswerDialogs(Sub() pobjForm.cmdOpen.PerformClick(), Sub(f)
                                                                         Pump(0.5)
                                                                         f.AcceptButton.PerformClick()
                                                                     End Sub, Sub(f) f.Close())
    End Function

    ''' <summary>
    ''' Handles the form's messages for the given time.
    ''' </summary>
    Friend Sub Pump(ByVal pdblSeconds As Double)
        Dim dtmEnd As Date = Date.Now.AddSeconds(pdblSeconds)
        Do Until Date.Now > dtmEnd
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Clicks Do and waits for the run to end.
    ''' </summary>
    Friend Function Panchromate(ByVal pobjForm As frmMain) As Bitmap
        pobjForm.cmdDo.PerformClick()
        Return WaitForRun(pobjForm)
    End Function

    ''' <summary>
    ''' Pumps messages until the run has ended (Save is on again); returns the image shown.
    ''' </summary>
    Friend Function WaitForRun(ByVal pobjForm As frmMain) As Bitmap
        Dim dtmEnd As Date = Date.Now.AddSeconds(30)
        Do Until pobjForm.cmdSave.Enabled OrElse Date.Now > dtmEnd
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(pobjForm.cmdSave.Enabled, "the run did not end")
        Return New Bitmap(pobjForm.ctlImage.BackgroundImage)
    End Function

    Friend Function CountPixels(ByVal pobjImage As Bitmap, ByVal pobjColour As Color) As Integer
        Dim intCount As Integer = 0
        For intY As Integer = 0 To pobjImage.Height - 1
            For intX As Integer = 0 To pobjImage.Width - 1
                If pobjImage.GetPixel(intX, intY).ToArgb = pobjColour.ToArgb Then intCount += 1
            Next
        Next
        Return intCount
    End Function

    ''' <summary>
    ''' Raises a control's event as the control itself does, through its protected On method.
    ''' </summary>
    Friend Sub RaiseOn(ByVal pobjControl As Control, ByVal pstrMethod As String, ByVal pobjArgs As EventArgs)
        pobjControl.GetType().GetMethod(pstrMethod, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pobjControl, {pobjArgs})
    End Sub

    ''' <summary>
    ''' Writes a PNG of the given size, white, with pDraw's shapes, into a new folder.
    ''' </summary>
    Friend Function MakeImage(ByVal pintWidth As Integer, ByVal pintHeight As Integer, ByVal pDraw As Action(Of Graphics)) As String
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(strFolder)
        Dim strPath As String = Path.Combine(strFolder, "cat.png")
        Using objBitmap As New Bitmap(pintWidth, pintHeight)
            Using objGraphics As Graphics = Graphics.FromImage(objBitmap)
                objGraphics.Clear(Color.White)
                pDraw(objGraphics)
            End Using
            objBitmap.Save(strPath, Imaging.ImageFormat.Png)
        End Using
        Return strPath
    End Function

End Module
