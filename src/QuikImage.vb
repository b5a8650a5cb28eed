' Wraps a bitmap so its pixels can be read and written through a managed byte copy of its 32-bit
' data. The constructors ensure a 32bpp bitmap, then lock it and copy its pixel bytes into an
' array. GetPixel and SetPixel index that array, relocking first if needed. Reading Image copies
' the array back, unlocks and returns a clone, so SetPixel changes reach the bitmap only then.
' GetDarkness turns a pixel's brightness into a 0 to 100 darkness.
Imports System
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Class QuikImage
    Private mBitmapData As BitmapData
    Private mPixels() As Byte
    Private mStride As Integer
    Private scan0 As IntPtr
    Private mLocked As Boolean = False
    Private mImage As Bitmap
    Private mWidth, mHeight As Integer

    Public Sub New(ByVal pobjImage As Image, Optional ByVal pblnOwned As Boolean = False)
        mImage = CType(pobjImage, Bitmap)
        mWidth = mImage.Width
        mHeight = mImage.Height

        ' If necessary convert Image to Format32bppArgb
        Dim curFmt As System.Drawing.Imaging.PixelFormat = mImage.PixelFormat
        ' The three 32bpp formats already give the four bytes per pixel that Lock reads. Any other
        ' format is redrawn onto a new ARGB bitmap first.
        If curFmt <> Imaging.PixelFormat.Format32bppArgb AndAlso curFmt <> Imaging.PixelFormat.Format32bppPArgb AndAlso curFmt <> Imaging.PixelFormat.Format32bppRgb Then
            Dim newBitmap As New Bitmap(mImage.Width, mImage.Height, Imaging.PixelFormat.Format32bppArgb)
            Dim g As Graphics = Graphics.FromImage(newBitmap)
            g.DrawImage(mImage, New Rectangle(0, 0, newBitmap.Width, newBitmap.Height))
            g.Dispose()
            mImage = newBitmap
            ' A bitmap handed over to this image is no longer used once replaced.
            If pblnOwned Then pobjImage.Dispose()
        End If
        Lock()
    End Sub

    Public Sub New(ByVal path As String)
        ' The bitmap loaded from the file is passed as owned, so it is disposed if conversion
        ' replaces it.
        Me.New(New Bitmap(path), True)
    End Sub

    Public Sub New(ByVal width As Integer, ByVal height As Integer)
        mImage = New Bitmap(width, height, Imaging.PixelFormat.Format32bppArgb)
        mWidth = width
        mHeight = height
        Lock()
    End Sub

    Public Sub Dispose()
        mImage.Dispose()
    End Sub

    Public ReadOnly Property Image() As Bitmap
        Get
            If mLocked Then
                UnLock()
            End If
            ' After this unlock, the next GetPixel or SetPixel locks again and takes a fresh copy
            ' of the pixels.
            Return CType(mImage.Clone, Bitmap)
        End Get
    End Property

    Public ReadOnly Property Width() As Integer
        Get
            Return mWidth
        End Get
    End Property

    Public ReadOnly Property Height() As Integer
        Get
            Return mHeight
        End Get
    End Property

    Public Function GetDarkness(ByVal x As Integer, ByVal y As Integer) As Integer
        Dim c As Color = Me.GetPixel(x, y)
        ' GetBrightness runs from 0 to 1, so white gives 0 and black gives 100. A brightness of
        ' 0.25 gives 75.
        Return CInt(100 - (c.GetBrightness * 100))
    End Function

    Public Function GetPixel(ByVal x As Integer, ByVal y As Integer) As Color
        If Not mLocked Then
            Lock()
        End If
        ' Get start index of the specified pixel
        Dim i As Integer = ((y * mStride) + (x * 4))
        Dim a, r, g, b As Byte
        ' The bytes are stored in B, G, R, A order. With a stride of 400, pixel (3, 2) starts at
        ' 2*400 + 3*4 = 812.
        b = mPixels(i)
        g = mPixels(i + 1)
        r = mPixels(i + 2)
        a = mPixels(i + 3)
        Return Color.FromArgb(a, r, g, b)
    End Function

    Public Sub SetPixel(ByVal x As Integer, ByVal y As Integer, ByVal c As Color)
        If Not mLocked Then
            Lock()
        End If
        ' Get start index of the specified pixel
        Dim i As Integer = ((y * mStride) + (x * 4))
        mPixels(i) = c.B
        mPixels(i + 1) = c.G
        mPixels(i + 2) = c.R
        mPixels(i + 3) = c.A
    End Sub

    Private Sub Lock()
        ' Lock bitmap and return bitmap data
        Try
            mBitmapData = mImage.LockBits(New Rectangle(0, 0, mImage.Width, mImage.Height), ImageLockMode.ReadWrite, Imaging.PixelFormat.Format32bppArgb)
            scan0 = mBitmapData.Scan0
            mStride = mBitmapData.Stride
            ' Stride can include padding at the end of each row, so the array is stride times
            ' height rather than width times four times height.
            ReDim mPixels((mStride * mImage.Height) - 1)
            Marshal.Copy(scan0, mPixels, 0, mPixels.Length)
            mLocked = True
        Catch
        End Try
    End Sub

    Private Sub UnLock()
        Try
            ' Copy data from pointer back to bitmap
            Marshal.Copy(mPixels, 0, scan0, mPixels.Length)
            ' Unlock bitmap data
            mImage.UnlockBits(mBitmapData)
            ' Clearing the flag makes the next pixel access lock again.
            mLocked = False
        Catch
        End Try
    End Sub
End Class
