''' <summary>
''' Checks the main window and the full-screen splash built by
''' AppHost.Program.CreateFullScreenSplashImage. A shared helper makes a splash from a solid red
''' 40×20 logo, and the splash tests probe single pixels of it. The CSLIB_UAT environment variable
''' switches to the patterned splash, so each test sets it first, because the process environment is
''' shared between tests.
''' </summary>
Public Class AppHostTests
    ''' <summary>
    ''' Colour expected in the splash's top and bottom bands.
    ''' </summary>
    ReadOnly Green As Color = Color.FromArgb(127, 204, 39)

    Private Shared Function SplashOfRedLogo() As Bitmap
        ' The source logo is disposed when this Using ends, after the splash has been built from
        ' it. The caller owns the returned bitmap.
        Using logo As New Bitmap(40, 20)
            Using g As Graphics = Graphics.FromImage(logo)
                g.Clear(Color.Red)
            End Using
            Return AppHost.Program.CreateFullScreenSplashImage(logo, Color.Blue, Color.White)
        End Using
    End Function

    <Fact>
    Public Sub MainWindowShowsWithItsTitleAndInheritedControls()
        Using form As New AppHost.frmMain()
            form.Show()
            ' Pumps pending messages so the shown form finishes loading before its properties are
            ' read.
            Application.DoEvents()
            Assert.Equal("Application Workspace", form.Text)
            Assert.NotNull(form.Icon)
            ' Find also searches nested children, and Single fails on zero or several matches, so
            ' each name must occur exactly once in the control tree.
            For Each name As String In {"tileContainer", "pnlPageGroup", "pnlPageGroupHeader", "pnlPageImage", "lblPageTitle",
                                        "lblMainFormTitle", "btnBack", "btnHome", "btnUser", "btnSettings", "PageGroupButton",
                                        "popupContainerSettings", "lblLanguage", "lblSkin", "lblNoteOnToggleToolBar",
                                        "popupContainerUser", "picUser", "btnLogout", "btnChangePassword", "btnUserProfile"}
                Assert.Single(form.Controls.Find(name, True))
            Next
            Assert.Equal("Application Workspace", form.Controls.Find("lblMainFormTitle", True)(0).Text)
            Assert.Equal(34, form.Controls.Find("btnLogout", True)(0).Height)
        End Using
    End Sub

    <Fact>
    Public Sub SplashHasScreenSizeBandsCentredLogoAndCopyright()
        Environment.SetEnvironmentVariable("CSLIB_UAT", Nothing)
        Using splash As Bitmap = SplashOfRedLogo()
            Dim w As Integer = splash.Width, h As Integer = splash.Height
            Assert.Equal(Screen.PrimaryScreen.Bounds.Size, splash.Size)
            Assert.Equal(Green.ToArgb(), splash.GetPixel(3, 3).ToArgb())
            Assert.Equal(Green.ToArgb(), splash.GetPixel(w - 3, h - 3).ToArgb())
            ' Rows 79 and 80 mark the upper band's edge, and rows h-80 and h-81 mark the lower
            ' band's edge.
            Assert.Equal(Green.ToArgb(), splash.GetPixel(3, 79).ToArgb())
            Assert.Equal(Color.Blue.ToArgb(), splash.GetPixel(3, 80).ToArgb())
            Assert.Equal(Green.ToArgb(), splash.GetPixel(3, h - 80).ToArgb())
            Assert.Equal(Color.Blue.ToArgb(), splash.GetPixel(3, h - 81).ToArgb())
            Assert.Equal(Color.Red.ToArgb(), splash.GetPixel(w \ 2, h \ 2).ToArgb())
            ' The centred 40-wide logo spans about w\2-20 to w\2+20, so w\2+25 lies on the blue
            ' middle.
            Assert.Equal(Color.Blue.ToArgb(), splash.GetPixel(w \ 2 + 25, h \ 2).ToArgb())
            Dim copyrightPixels As Integer = 0
            For y As Integer = h - 80 To h - 29
                For x As Integer = 0 To w - 1
                    If splash.GetPixel(x, y).ToArgb() <> Green.ToArgb() Then copyrightPixels += 1
                Next
            Next
            Assert.True(copyrightPixels > 20)
        End Using
    End Sub

    <Fact>
    Public Sub SplashInUatTilesThePatternOverTheBands()
        ' The Finally block unsets the variable again so later tests get the plain splash.
        Environment.SetEnvironmentVariable("CSLIB_UAT", "1")
        Try
            Using splash As Bitmap = SplashOfRedLogo()
                Dim w As Integer = splash.Width, h As Integer = splash.Height
                Dim pattern As Color = csLib.Windows.SkinInfo.UatIcon.ToBitmap().GetPixel(0, 0)
                Assert.Equal(pattern.ToArgb(), splash.GetPixel(3, 3).ToArgb())
                Assert.Equal(pattern.ToArgb(), splash.GetPixel(w - 3, h - 3).ToArgb())
                ' Keeps the corner checks from passing trivially if the pattern colour were Green.
                Assert.NotEqual(Green.ToArgb(), pattern.ToArgb())
                Dim boxPixels As Integer = 0
                ' Some Green must remain 60 pixels left of centre in the bottom 80 rows.
                For y As Integer = h - 80 To h - 1
                    If splash.GetPixel(w \ 2 - 60, y).ToArgb() = Green.ToArgb() Then boxPixels += 1
                Next
                Assert.True(boxPixels > 10)
            End Using
        Finally
            Environment.SetEnvironmentVariable("CSLIB_UAT", Nothing)
        End Try
    End Sub
End Class
