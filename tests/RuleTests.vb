Imports System.IO
Imports System.Reflection
Imports VersionChecker

''' <summary>The rules, branches and error paths that the jobs rest on.</summary>
Public Class RuleTests
    ''' <summary>
    ''' The patterns are searched in order: the first string, then the second after it, then the end
    ''' string after that, and the text between the second and the end string is the version.
    ''' Example: " 1.1 " is trimmed to 1.1, which differs from 1.0 and so is NEW; line breaks inside
    ''' it are dropped, giving 1.2. In the sixth case the only &lt;i&gt; comes before &lt;b&gt;Ver,
    ''' so the second string counts as missing.
    ''' </summary>
    <Theory>
    <InlineData("<b>Ver</b> <i>2.0</i>", "1.0", "NEW", "2.0")>
    <InlineData("x <b>Ver</b> <i>1.0</i>", "1.0", "OK", "")>
    <InlineData("x <b>Ver</b> <i> 1.1 </i>", "1.0", "NEW", "1.1")>
    <InlineData("x <b>Ver</b>" & vbCrLf & "<i>1." & vbLf & "2</i>", "1.0", "NEW", "1.2")>
    <InlineData("x <b>Release</b> <i>1.1</i>", "1.0", "WARN", "String 1 not found!")>
    <InlineData("<i>0</i> <b>Ver</b> 1.1", "1.0", "WARN", "String 2 not found!")>
    <InlineData("x <b>Ver</b> <i>1.1", "1.0", "WARN", "End string not found!")>
    Public Sub ExtractVersionCutsBetweenThePatterns(sPage As String, sOld As String, sIco As String, sNewVer As String)
        Dim ver As New bVarious.stVER With {.Str_S1 = "<b>Ver", .Str_S2 = "<i>", .Str_E = "</i>", .VerOld = sOld}
        Dim sGotIco As String = "", sGotNew As String = ""
        Using frm As New frmMain()
            ' ExtractVersion returns the icon and the found version through its last two
            ' arguments; an OK result leaves the version empty.
            frm.ExtractVersion(ver, sPage, sGotIco, sGotNew)
        End Using
        Assert.Equal({sIco, sNewVer}, {sGotIco, sGotNew})
    End Sub

    <Theory>
    <InlineData("utf-8", "Café")>
    <InlineData("utf-16", "Café")>
    <InlineData("", "Caf??")>
    Public Sub ListReadingFollowsTheByteOrderMarkAndSkipsOtherLines(sEncoding As String, sCaption As String)
        ' Only the last line gives a row: the first starts with #, the second is empty, and the
        ' next two have five and seven fields where a row needs six.
        Dim sText = "# note|u|a|b|c|1" & vbLf & vbLf & "Five|u|a|b|c" & vbLf & "Seven|u|a|b|c|1|x" & vbLf & "Café|u|a|b|c|1.0" & vbLf
        Dim sFile = TempFile("List.ver", Nothing)
        ' Encoding.GetEncoding writes a byte order mark for utf-8 and utf-16, and the caption must
        ' read Café both ways. Without an encoding, File.WriteAllText writes UTF-8 with no mark,
        ' and the test expects each of the two bytes of é to come out as ?.
        If sEncoding = "" Then File.WriteAllText(sFile, sText) Else File.WriteAllText(sFile, sText, Text.Encoding.GetEncoding(sEncoding))
        Using frm = MainWith(sFile)
            Assert.Equal({sCaption}, Captions(frm))
        End Using
    End Sub

    ''' <summary>The row shows 2.0 as NEW against a known 1.0; sExpected Is Nothing: no file written.</summary>
    <Theory>
    <InlineData(True, False, False, "2.0")>
    <InlineData(False, True, False, "2.0")>
    <InlineData(False, False, True, "1.0")>
    <InlineData(False, False, False, Nothing)>
    Public Sub SavingWritesANewVersionOnlyWhenConfirmed(bAuto As Boolean, bConfirmed As Boolean, bForce As Boolean, sExpected As String)
        ' The form is never shown; LoadProject fills the rows directly. Automatic confirmation or
        ' a confirmed row saves 2.0, forcing alone writes the file but keeps 1.0, and with none of
        ' these and no change no file is written.
        Using frm As New frmMain()
            CallPrivate(frm, "LoadProject", TempFile("List.ver", LIST))
            Dim itm = Rows(frm).Items(0)
            Dim ver As bVarious.stVER = itm.Tag
            ver.Ico = "NEW" : ver.VerNew = "2.0" : ver.Confirmed = bConfirmed
            CallPrivate(frm, "UpdateItem", itm, ver)
            bVarious.AUTO_CONFIRM = bAuto
            ' CHANGE is cleared so that only the row's state or bForce can lead to a write.
            bVarious.CHANGE = False
            Dim sOut = TempFile("Out.ver", Nothing)
            CallPrivate(frm, "SaveProject", sOut, bForce)
            If sExpected Is Nothing Then
                Assert.False(File.Exists(sOut))
            Else
                Assert.Equal("Alpha|http://127.0.0.1:1/a|<b>|<i>|</i>|" & sExpected, File.ReadAllLines(sOut)(0))
            End If
        End Using
    End Sub

    <Theory>
    <InlineData("page", True, "<b>Ver</b> <i>1.0</i>")>
    <InlineData("page.gz", True, "<b>Ver</b> <i>1.0</i>")>
    <InlineData("gone", False, "(404)")>
    <InlineData("refused", False, "refused")>
    Public Sub DownloadGivesThePageOrTheError(sPath As String, bOk As Boolean, sExpected As String)
        Using srv As New TestServer, frm As New frmMain()
            srv.Pages("/page") = Page("1.0")
            srv.Pages("/page.gz") = Page("1.0")
            ' For refused, FreePort gives a port that was free a moment ago and has no listener,
            ' so the connection is refused.
            Dim sUrl = If(sPath = "refused", "http://127.0.0.1:" & FreePort() & "/", srv.Url & sPath)
            Dim sOut As String = ""
            ' The .gz page must come back as the same plain text, so the download undoes the gzip
            ' encoding; on failure the output holds the error text, such as the 404 status in
            ' brackets.
            Assert.Equal(bOk, frm.Download(sUrl, sOut))
            Assert.Contains(sExpected, sOut)
        End Using
    End Sub

    <Fact>
    Public Sub EditDialogTrimsAllButThePatternsAndResetsTheResult()
        Using dlg As New frmEdit()
            dlg.ver = New bVarious.stVER With {.Ico = "NEW", .VerNew = "2.0"}
            Using New DialogDriver(Sub(f)
                                       CType(Item(f, "txtCaption"), TextBox).Text = " Name "
                                       CType(Item(f, "txtWww"), TextBox).Text = " http://h/ "
                                       CType(Item(f, "txtString1"), TextBox).Text = " a "
                                       CType(Item(f, "txtString2"), TextBox).Text = " b"
                                       CType(Item(f, "txtEndStr"), TextBox).Text = "c "
                                       CType(Item(f, "txtInit"), TextBox).Text = " 1.0 "
                                       CType(Item(f, "btnOK"), Button).PerformClick()
                                   End Sub)
                Assert.Equal(DialogResult.OK, dlg.ShowDialog())
            End Using
            With dlg.ver
                ' Caption, URL and known version are trimmed while the three patterns keep their
                ' spaces; the tooltip takes the URL, the icon goes back to UNK and the NEW result
                ' set before is cleared.
                Assert.Equal({"Name", "http://h/", " a ", " b", "c ", "1.0", "http://h/", "UNK", ""}, {.Caption, .Www, .Str_S1, .Str_S2, .Str_E, .VerOld, .ToolTip, .Ico, .VerNew})
            End With
        End Using
    End Sub

    <Fact>
    Public Sub WindowPositionIsSavedAndRestored()
        ' SavePos is set to 1 so that LoadSettings restores the bounds saved under Test onto the
        ' second form.
        SaveSetting("Version Checker", "Settings", "SavePos", "1")
        Using frm As New frmMain(), frm2 As New frmMain()
            frm.SetBounds(20, 30, 420, 320)
            SaveWindowPosition(frm, "Test")
            Using New DialogDriver()
                LoadSettings(frm2, "Test")
            End Using
            Assert.Equal(frm.Bounds, frm2.Bounds)
        End Using
    End Sub

    <Fact>
    Public Sub DeletingTheLastRowSelectsTheOneBeforeAndIdsFollowRows()
        Using frm = MainWith(TempFile("List.ver", LIST))
            Rows(frm).Items(2).Selected = True
            Click(frm, "tsDelete")
            ' Deleting the last of three rows selects the one before it, index 1.
            Assert.Equal(1, Rows(frm).SelectedIndices(0))
            Rows(frm).Items(0).Selected = True
            Click(frm, "tsDelete")
            ' Once Alpha is removed as well, the remaining row has Id 0, so Ids are renumbered to
            ' follow row positions.
            Assert.Equal(0, CType(Rows(frm).Items(0).Tag, bVarious.stVER).Id)
        End Using
    End Sub

    <Fact>
    Public Sub MovesStopAtTheEdges()
        Using frm = MainWith(TempFile("List.ver", LIST))
            ' The first row is selected after loading, so tsUp has nowhere to go; Gamma at the
            ' bottom cannot move down either, and CHANGE, cleared by MainWith, stays False.
            Click(frm, "tsUp")
            Rows(frm).Items(2).Selected = True
            Click(frm, "tsDown")
            Assert.Equal({"Alpha", "Beta", "Gamma"}, Captions(frm))
            Assert.False(bVarious.CHANGE)
        End Using
    End Sub

    <Fact>
    Public Sub CheckAllPressedAgainStopsTheRun()
        Using srv As New TestServer
            srv.Pages("/same") = Page("1.0")
            ' Six rows leave the run unfinished when the second click comes; tsCheckPage is
            ' enabled again once the run has stopped, and the last row is still UNK.
            Using frm = MainWith(ListFile(srv, "A|same|1.0", "B|same|1.0", "C|same|1.0", "D|same|1.0", "E|same|1.0", "F|same|1.0"))
                Click(frm, "tsCheckAll")
                Click(frm, "tsCheckAll")
                WaitFor(Function() CType(Item(frm, "tsCheckPage"), ToolStripItem).Enabled)
                Assert.Equal("The operation was canceled by the user", Status(frm))
                Assert.Equal("UNK", Icons(frm).Last())
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The filter holds description|pattern pairs, and the result is the 1-based pair whose pattern
    ''' matches the extension, ignoring case, or -1. Example: "*.*" is the pattern of the second
    ''' pair of "Text|*.txt|All|*.*", giving 2.
    ''' </summary>
    <Theory>
    <InlineData("Text|*.txt|All|*.*", "*.*", 2)>
    <InlineData("Version Files|*.VER|All|*.*", "*.ver", 1)>
    <InlineData("Text|*.txt", "*.ver", -1)>
    Public Sub FilterLookupGivesThePairIndex(sFilters As String, sExt As String, iExpected As Integer)
        ' FilterLookup is a private Shared method of bVarious, so it is reached by reflection.
        Dim lookup = GetType(frmMain).Assembly.GetType("VersionChecker.bVarious").GetMethod("FilterLookup", BindingFlags.NonPublic Or BindingFlags.Static)
        Assert.Equal(iExpected, lookup.Invoke(Nothing, {sFilters, sExt}))
    End Sub

    ''' <summary>
    ''' Confirmation wins over the icon, so a confirmed ERR row is PaleGreen; otherwise NEW, ERR,
    ''' WARN and OK give PaleTurquoise, Pink, Moccasin and the Window colour.
    ''' </summary>
    <Theory>
    <InlineData(True, "ERR", "PaleGreen")>
    <InlineData(False, "NEW", "PaleTurquoise")>
    <InlineData(False, "ERR", "Pink")>
    <InlineData(False, "WARN", "Moccasin")>
    <InlineData(False, "OK", "Window")>
    Public Sub RowColourFollowsConfirmationThenStatus(bConfirmed As Boolean, sIco As String, sColour As String)
        Dim ver As New bVarious.stVER With {.Confirmed = bConfirmed, .Ico = sIco}
        Assert.Equal(Color.FromName(sColour), ver.Farba())
    End Sub
End Class
