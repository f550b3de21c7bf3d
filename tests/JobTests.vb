Imports System.IO
Imports VersionChecker

''' <summary>One test a job of ../shared/JOBS.md, each through the program's own forms and handlers.</summary>
Public Class JobTests
    ''' <summary>
    ''' Runs a copy of the built program as its own process under mono, so the command line is read
    ''' as at a real start and not through MainWith. The list knows 1.0 and the page says 1.0, so
    ''' nothing is new and the test expects the window to close by itself.
    ''' </summary>
    <Fact>
    Public Sub StartsWithTheListNamedOnTheCommandLine()
        Using srv As New TestServer
            srv.Pages("/same") = Page("1.0")
            Dim sList = ListFile(srv, "Same|same|1.0")
            ' The list is moved under a subfolder and given a name with a space in it, so the path
            ' only arrives whole if it stays one argument; RunProgram wraps each argument in
            ' double quotes.
            Dim sLinked = Path.Combine(Path.GetDirectoryName(sList), "Lists", "My List.ver")
            Directory.CreateDirectory(Path.GetDirectoryName(sLinked))
            File.Move(sList, sLinked)
            ' The switch is given in capitals, so the test expects "-A" to work as "-a" does; 60 s
            ' leaves room for the start under mono and the check.
            Using app = RunProgram(CopyProgram(), sLinked, "-A")
                Assert.True(app.WaitForExit(60000), "the window should close by itself")
            End Using
            ' A request for /same shows that the list named on the command line was the one loaded
            ' and checked.
            Assert.True(srv.WasAsked("/same"))
        End Using
    End Sub

    <Fact>
    Public Sub OpenListFromFileMenu()
        ' The window opens on an empty list, so any rows afterwards can only come from the file
        ' chosen in the dialog.
        Using frm = MainWith(TempFile("Empty.ver", ""))
            Dim sFile = TempFile("Other List.ver", LIST)
            ' The driver is made before the click because the click opens a modal file dialog and
            ' returns only once it closes; the driver's timer ticks inside that dialog's message
            ' loop, and Choose types the path and presses Open.
            Using New DialogDriver(DialogDriver.Choose(sFile))
                Click(frm, "mnuOpen")
            End Using
            ' The comment line of LIST gives no row, so three captions remain, and the chosen file
            ' becomes the current list.
            Assert.Equal({"Alpha", "Beta", "Gamma"}, Captions(frm))
            Assert.Equal(sFile, bVarious.VER_FILE)
        End Using
    End Sub

    <Fact>
    Public Sub SaveListAsWritesEveryRow()
        Using frm = MainWith(TempFile("List.ver", LIST))
            Dim sFile = TempFile("Saved.ver", Nothing)
            Using New DialogDriver(DialogDriver.Choose(sFile))
                Click(frm, "mnuSave")
            End Using
            ' The expected text is LIST without its first line and with each line feed turned into
            ' vbNewLine: the comment line is not written back, and every row, the last one
            ' included, ends with vbNewLine.
            Assert.Equal(LIST.Substring(LIST.IndexOf(vbLf) + 1).Replace(vbLf, vbNewLine), File.ReadAllText(sFile))
            Assert.Equal(sFile, bVarious.VER_FILE)
        End Using
    End Sub

    <Fact>
    Public Sub ExitKeepsPositionWidthsAndChangedList()
        Dim sFile = TempFile("List.ver", LIST)
        Using frm = MainWith(sFile)
            ' Moving Alpha below Beta marks the list as changed, which is what makes Exit write it
            ' back, so the file then starts with Beta.
            Click(frm, "tsDown")
            frm.Left = 33
            CType(Item(frm, "colOld"), ColumnHeader).Width = 77
            Click(frm, "tsExit")
            ' Exit stores the left edge as frMainLeft and the width of colOld as col2 under the
            ' Version Checker settings.
            Assert.Equal("33", GetSetting("Version Checker", "Settings", "frMainLeft"))
            Assert.Equal("77", GetSetting("Version Checker", "Settings", "col2"))
            Assert.StartsWith("Beta|", File.ReadAllText(sFile))
        End Using
    End Sub

    <Fact>
    Public Sub CheckAllMarksEveryRow()
        Using srv As New TestServer
            srv.Pages("/new") = Page("2.0")
            srv.Pages("/same") = Page("1.0")
            srv.Pages("/bad") = "no version here"
            ' Traced: New finds 2.0 against 1.0 and is NEW; Same finds 1.0 and is OK; Bad has a
            ' page without the patterns and gets WARN; Gone gets 404 and ERR; New 2 reads the same
            ' page as New, with 1.5 known, and is NEW too.
            Using frm = MainWith(ListFile(srv, "New|new|1.0", "Same|same|1.0", "Bad|bad|1.0", "Gone|gone|1.0", "New 2|new|1.5"))
                Click(frm, "tsCheckAll")
                ' The check runs while the test thread waits, so WaitFor pumps messages until the
                ' status begins with Done.
                WaitFor(Function() Status(frm).StartsWith("Done"))
                ' Only the two NEW rows are counted, and row 0 shows the found 2.0 in its third
                ' column.
                Assert.Equal("Done (2 found)", Status(frm))
                Assert.Equal({"NEW", "OK", "WARN", "ERR", "NEW"}, Icons(frm))
                Assert.Equal("2.0", Rows(frm).Items(0).SubItems(2).Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CheckSelectedChecksThatRowOnly()
        Using srv As New TestServer
            srv.Pages("/same") = Page("1.0")
            Using frm = MainWith(ListFile(srv, "Gone|gone|1.0", "Same|same|1.0"))
                Rows(frm).Items(1).Selected = True
                Click(frm, "tsCheckPage")
                WaitFor(Function() Status(frm).StartsWith("Done"))
                Assert.Equal({"UNK", "OK"}, Icons(frm))
                ' Only row 1 was selected, so Gone keeps its UNK icon, and the server's record
                ' holds just /same, which shows that /gone was never requested.
                Assert.Equal({"/same"}, srv.Asked)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ConfirmTurnsTheRowGreenAndSaveWritesTheNewVersion()
        ' Automatic set to 0 means a NEW row is saved only once it is confirmed; Finally writes
        ' back 1 because the stored settings outlive the test.
        SaveSetting("Version Checker", "Settings", "Automatic", "0")
        Try
            Using srv As New TestServer
                srv.Pages("/new") = Page("2.0")
                ' Both rows read /new: Other already knows 2.0 and comes out OK, while New knows
                ' 1.0 and comes out NEW.
                Dim sFile = ListFile(srv, "New|new|1.0", "Other|new|2.0")
                Using frm = MainWith(sFile)
                    Click(frm, "tsCheckAll")
                    WaitFor(Function() Status(frm).StartsWith("Done"))
                    Rows(frm).Items(1).Selected = True
                    Rows(frm).Items(0).Selected = True
                    Click(frm, "tsConfirm")
                    ' A confirmed row turns PaleGreen, and on Exit the confirmed 2.0 replaces 1.0
                    ' as the known version on the first line.
                    Assert.Equal(Color.PaleGreen, Rows(frm).Items(0).BackColor)
                    Click(frm, "tsExit")
                    Assert.EndsWith("|2.0", File.ReadAllLines(sFile)(0))
                End Using
            End Using
        Finally
            SaveSetting("Version Checker", "Settings", "Automatic", "1")
        End Try
    End Sub

    <Fact>
    Public Sub CopyUrlPutsTheSelectedUrlOnTheClipboard()
        Using frm = MainWith(TempFile("List.ver", LIST))
            Rows(frm).Items(1).Selected = True
            ' With Beta selected, the context menu item must put Beta's page URL on the clipboard.
            Click(frm, "cmuCopy")
            Assert.Equal("http://127.0.0.1:1/b", Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub AddRefusesEmptyFieldsThenAddsTheEntry()
        Using frm = MainWith(TempFile("List.ver", LIST))
            ' drv is declared first so that the action can read its own driver's Boxes.
            Dim drv As DialogDriver = Nothing
            drv = New DialogDriver(Sub(f)
                                       ' On the first pass Boxes is empty, so OK is pressed on
                                       ' blank fields and a message box appears, which the driver
                                       ' records and closes. The dialog stays open, and because
                                       ' only the topmost modal window is handled, the action runs
                                       ' again only after the box is gone, now filling each field
                                       ' with its own name.
                                       If drv.Boxes.Count > 0 Then
                                           For Each sName In {"txtCaption", "txtWww", "txtString1", "txtString2", "txtEndStr", "txtInit"}
                                               CType(Item(f, sName), TextBox).Text = sName
                                           Next
                                       End If
                                       CType(Item(f, "btnOK"), Button).PerformClick()
                                   End Sub)
            Using drv
                Click(frm, "tsAdd")
            End Using
            ' Exactly one refusal is expected; the new entry, captioned txtCaption, goes to the
            ' end of the list and marks it as changed.
            Assert.Equal({"Please enter description!"}, drv.Boxes)
            Assert.Equal({"Alpha", "Beta", "Gamma", "txtCaption"}, Captions(frm))
            Assert.True(bVarious.CHANGE)
        End Using
    End Sub

    <Fact>
    Public Sub EditChangesTheSelectedEntry()
        Using frm = MainWith(TempFile("List.ver", LIST))
            Rows(frm).Items(1).Selected = True
            Using New DialogDriver(Sub(f)
                                       CType(Item(f, "txtCaption"), TextBox).Text = "Renamed"
                                       CType(Item(f, "btnOK"), Button).PerformClick()
                                   End Sub)
                Click(frm, "tsEdit")
            End Using
            Assert.Equal({"Alpha", "Renamed", "Gamma"}, Captions(frm))
            ' Only the caption changed, and the row's Tag still holds Beta's URL, so the other
            ' fields are kept.
            Assert.Equal("http://127.0.0.1:1/b", CType(Rows(frm).Items(1).Tag, bVarious.stVER).Www)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedEntry()
        Using frm = MainWith(TempFile("List.ver", LIST))
            ' The test selects nothing, so removing Alpha shows that the first row is selected
            ' after loading; the selection then stays at index 0, now Beta.
            Click(frm, "tsDelete")
            Assert.Equal({"Beta", "Gamma"}, Captions(frm))
            Assert.Equal(0, Rows(frm).SelectedIndices(0))
        End Using
    End Sub

    <Fact>
    Public Sub MoveDownThenUp()
        Using frm = MainWith(TempFile("List.ver", LIST))
            Click(frm, "tsDown")
            Assert.Equal({"Beta", "Alpha", "Gamma"}, Captions(frm))
            Assert.Equal(1, Rows(frm).SelectedIndices(0))
            Click(frm, "tsUp")
            Assert.Equal({"Alpha", "Beta", "Gamma"}, Captions(frm))
        End Using
    End Sub

    <Fact>
    Public Sub OptionsAreSavedAndReadAtStart()
        Using frm = MainWith(TempFile("List.ver", LIST))
            Try
                Using New DialogDriver(Sub(f)
                                           ' The options dialog is driven while it is modal:
                                           ' position saving off, debug log on and manual
                                           ' confirmation, then cmdSAVE.
                                           CType(Item(f, "chkPosition"), CheckBox).Checked = False
                                           CType(Item(f, "chkDebug"), CheckBox).Checked = True
                                           CType(Item(f, "raManual"), RadioButton).Checked = True
                                           CType(Item(f, "cmdSAVE"), Button).PerformClick()
                                       End Sub)
                    Click(frm, "mnuOptions")
                End Using
                Assert.True(CType(Item(frm, "tsConfirm"), ToolStripItem).Visible)
                ' The globals are set to the opposite of the saved options, so the assertion below
                ' can only pass if LoadSettings reads them back from the stored settings.
                bVarious.SAVE_POS = True : bVarious.DEBUG = False : bVarious.AUTO_CONFIRM = True
                Using New DialogDriver()
                    LoadSettings(frm, "Main")
                End Using
                Assert.Equal({False, True, False}, {bVarious.SAVE_POS, bVarious.DEBUG, bVarious.AUTO_CONFIRM})
            Finally
                ' The defaults are written back whatever happened, because the stored settings
                ' outlive the test.
                SaveSetting("Version Checker", "Settings", "SavePos", "1")
                SaveSetting("Version Checker", "Settings", "Debug", "0")
                SaveSetting("Version Checker", "Settings", "Automatic", "1")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsVersionAndBuildDate()
        Using frm = MainWith(TempFile("List.ver", LIST))
            Dim drv As New DialogDriver()
            Using drv
                Click(frm, "mnuAbout")
            End Using
            ' The build date is the last write time of the program's assembly file in short date
            ' form; the box must start with name, version 4.03, an opening bracket, that date and
            ' a space.
            Dim sBuilt = Format(File.GetLastWriteTime(New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath), "d")
            Assert.StartsWith("Version Checker 4.03 (" & sBuilt & " ", drv.Boxes(0))
        End Using
    End Sub

    <Fact>
    Public Sub AutomaticModeChecksAtStartAndStaysOpenWhenSomethingIsNew()
        Using srv As New TestServer
            srv.Pages("/new") = Page("2.0")
            Using frm = MainWith(ListFile(srv, "New|new|1.0"), True)
                WaitFor(Function() Status(frm).StartsWith("Done"))
                ' One more pump lets anything queued once the status reads Done run before
                ' visibility is checked: with one NEW row the window must stay open.
                Application.DoEvents()
                Assert.Equal("Done (1 found)", Status(frm))
                Assert.True(frm.Visible)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DebugLogHoldsTheLastPageBesideTheProgram()
        SaveSetting("Version Checker", "Settings", "Debug", "1")
        Try
            Using srv As New TestServer
                srv.Pages("/same") = Page("1.0")
                Dim sExe = CopyProgram()
                ' The list is copied beside the executable under its name with .ver, and no list
                ' is named on the command line, so the program must find it there.
                File.Copy(ListFile(srv, "Same|same|1.0"), Path.ChangeExtension(sExe, ".ver"))
                Using app = RunProgram(sExe, "-a")
                    Assert.True(app.WaitForExit(60000), "the window should close by itself")
                End Using
                ' The log takes the executable's name with .log and must hold exactly the text of
                ' the last page fetched.
                Assert.Equal(Page("1.0"), File.ReadAllText(Path.ChangeExtension(sExe, ".log")))
            End Using
        Finally
            SaveSetting("Version Checker", "Settings", "Debug", "0")
        End Try
    End Sub
End Class
