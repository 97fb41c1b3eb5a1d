''' <summary>
''' Tests the main window at start and its menus. Form1 has three tab pages, whose titles are
''' checked, and the Extended Command rows name the first 11 registers of bitRowInfo.csv in order,
''' while the splash screen's animation timer stops when the splash screen is disposed. The status
''' label reads CONNECTED when AdapterList names EVB0 and DISCONNECTED for ",". The help items are
''' checked through an xdg-open script put first on PATH that appends its arguments to a file: the
''' datasheet item hands it the product page address, the manual item the manual's full path, and a
''' missing manual starts nothing. About shows v1.0 and the executable's write date.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowHoldsItsTabsAndExtendedRowsFollowBitRowInfo()
        TestEnv.Prepare()
        Using form As New Form1()
            Retire(form)
            Dim pages = form.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray()
            Assert.Equal(New String() {"Battery Charging Profile", "Intermediate Registers", "Extended Command"}, pages)

            Dim firstRegisters = IO.File.ReadLines("bitRowInfo.csv").Skip(1).Take(11).Select(Function(l) l.Split(","c)(0))
            Dim rows = Descendants(Of RegisterBitRow)(form.TabControl1.TabPages(2))
            Assert.Equal(firstRegisters, rows.Select(Function(r) r.RegCmd))
        End Using
    End Sub

    <Fact>
    Public Sub SplashScreenStopsItsAnimationWithTheForm()
        Dim splash As New SplashScreen()
        Dim animation = DirectCast(Field(splash, "update_image"), Timer)
        Assert.True(animation.Enabled)
        splash.Dispose()
        Assert.False(animation.Enabled)
    End Sub

    <Fact>
    Public Sub StatusLabelFollowsTheAdapter()
        TestEnv.Prepare()
        Try
            ' .NET unsets a variable set to "", so "," names no adapter.
            For Each served In {"EVB0", ","}
                Environment.SetEnvironmentVariable(AdapterList, served)
                Using form As New Form1()
                    Retire(form)
                    Dim status = Descendants(Of Label)(form).Single(Function(l) l.Text.StartsWith("BD99954 EVB"))
                    Assert.Equal(If(served = ",", "BD99954 EVB DISCONNECTED", "BD99954 EVB CONNECTED"), status.Text)
                End Using
            Next
        Finally
            TestEnv.Prepare()
        End Try
    End Sub

    <Fact>
    Public Sub HelpItemsHandTheManualAndTheDatasheetToTheDesktopOpener()
        TestEnv.Prepare()
        ' A desktop opener that records what it is given.
        Dim opener = IO.Path.Combine(IO.Path.GetTempPath(), "opener")
        Dim opened = IO.Path.Combine(opener, "opened")
        IO.Directory.CreateDirectory(opener)
        IO.File.WriteAllText(IO.Path.Combine(opener, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" >> """ & opened & """" & vbLf)
        Process.Start("chmod", "+x """ & IO.Path.Combine(opener, "xdg-open") & """").WaitForExit()
        IO.File.Delete(opened)
        Dim path = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", opener & ":" & path)
        Dim manual = "BD99954 Software User Manual_V1.0_11172017.pdf"
        Try
            Using form As New Form1(), answer = AnswerMessageBoxes()
                Retire(form)
                Dim openedLines = Function(count As Integer)
                                      For wait = 1 To 50
                                          If IO.File.Exists(opened) AndAlso IO.File.ReadAllLines(opened).Length >= count Then Exit For
                                          Threading.Thread.Sleep(100)
                                      Next
                                      Return IO.File.ReadAllLines(opened)
                                  End Function
                form.DatasheetToolStripMenuItem.PerformClick()
                Assert.Equal("http://www.chipvendor.example/web/global/products/-/product/BD99954MWV", openedLines(1).Last())
                IO.File.WriteAllText(manual, "")
                form.UserManualToolStripMenuItem.PerformClick()
                Assert.Equal(IO.Path.GetFullPath(manual), openedLines(2).Last())
                ' Without the manual the opener is not started: the program says it cannot find it.
                IO.File.Delete(manual)
                form.UserManualToolStripMenuItem.PerformClick()
                Assert.Equal(2, openedLines(3).Length)
            End Using
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
            IO.File.Delete(manual)
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndTheBuildDate()
        TestEnv.Prepare()
        Using form As New Form1()
            Retire(form)
            form.AboutToolStripMenuItem.PerformClick()
            Using about = Application.OpenForms.OfType(Of AboutBox)().Single()
                Assert.Equal("v1.0", about.lblVersion.Text)
                ' Mono draws no text in a label that is not taller than its font.
                Assert.True(about.lblVersion.Height > about.lblVersion.Font.Height)
                Assert.StartsWith("Build: " & IO.File.GetLastWriteTime(Application.ExecutablePath).ToString("MMMM dd, yyyy"), about.lblBuildDate.Text)
            End Using
        End Using
    End Sub
End Class
