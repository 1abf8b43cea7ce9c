' Builds and shows a full-screen splash bitmap while the main window is constructed, then hands
' the message loop to that window. Main draws the splash once, pumps pending messages so it
' paints, and only then creates frmMain, whose constructor blocks the thread.
' CreateFullScreenSplashImage returns a new screen-sized bitmap that the caller owns. Main keeps
' it alive until the main window's Shown event, then closes the splash and disposes the bitmap.
Imports System.Drawing
Imports DevExpress.Utils
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports csLib.Windows

Public Class Program
    ''' <summary>
    ''' Shows the full-screen splash while the main window is created, then runs the main window.
    ''' </summary>
    <STAThread>
    Public Shared Sub Main()
        Dim splashImage As Bitmap = CreateFullScreenSplashImage(My.Resources.logo, Color.White, Color.White)
        Dim splash As New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual, .Bounds = Screen.PrimaryScreen.Bounds, .BackgroundImage = splashImage, .ShowInTaskbar = False}
        splash.Show()
        splash.Refresh()
        ' Lets the splash finish painting before frmMain's constructor blocks the UI thread.
        Application.DoEvents()
        Dim mainForm As New frmMain()
        ' Shown fires once the main window is first displayed; the splash closes before its
        ' background bitmap is disposed, so it is never painted from a disposed image.
        AddHandler mainForm.Shown, Sub()
                                       splash.Close()
                                       splashImage.Dispose()
                                   End Sub
        Application.Run(mainForm)
    End Sub

    Public Shared Function CreateFullScreenSplashImage(ByVal img As Bitmap, ByVal backColor As Color, ByVal foreColor As Color) As Bitmap
        Dim font As New Font(AppearanceObject.DefaultFont.OriginalFontName, 10)
        Dim copyRightStr As String = My.Application.Info.Copyright
        Dim screenBounds As Rectangle = Screen.PrimaryScreen.Bounds
        ' Measured once; the size sets both the text position and the UAT backing box.
        Dim textSize As Size = TextRenderer.MeasureText(copyRightStr, font)
        Dim result As New Bitmap(screenBounds.Width, screenBounds.Height)
        Dim graphics As Graphics = Graphics.FromImage(result)
        Try
            graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
            graphics.SmoothingMode = SmoothingMode.AntiAlias
            graphics.TextRenderingHint = TextRenderingHint.AntiAlias
            graphics.Clear(backColor)
            ' Integer division centers the logo; a logo larger than the screen gets negative
            ' offsets and is cropped evenly.
            graphics.DrawImage(img, New Point((screenBounds.Width - img.Width) \ 2, (screenBounds.Height - img.Height) \ 2))
            Using brush As New SolidBrush(Color.FromArgb(127, 204, 39))
                graphics.FillRectangle(brush, 0, 0, screenBounds.Width, 80)
                graphics.FillRectangle(brush, 0, screenBounds.Height - 80, screenBounds.Width, 80)
            End Using
            If csLib.Utils.IsUAT() Then
                Using uatBitmap As Bitmap = SkinInfo.UatIcon.ToBitmap(), brush As New TextureBrush(uatBitmap, WrapMode.Tile)
                    graphics.FillRectangle(brush, 0, 0, screenBounds.Width, 80)
                    graphics.FillRectangle(brush, 0, screenBounds.Height - 80, screenBounds.Width, 80)
                End Using
                Using brush As New SolidBrush(Color.FromArgb(127, 204, 39))
                    graphics.FillRectangle(brush, (screenBounds.Width - textSize.Width) \ 2 - 10, screenBounds.Height - textSize.Height - 28 - 6, textSize.Width + 6, textSize.Height + 6)
                End Using
            End If
            Using brush As New SolidBrush(foreColor)
                Dim copyrightPosition As New Point((screenBounds.Width - textSize.Width) \ 2, screenBounds.Height - textSize.Height - 28)
                graphics.DrawString(copyRightStr, font, brush, copyrightPosition)
            End Using
        Finally
            graphics.Dispose()
            font.Dispose()
        End Try
        Return result
    End Function
End Class
