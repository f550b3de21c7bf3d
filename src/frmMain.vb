' Keeps a list of web pages to watch, loads and saves it as a pipe-separated text file, and checks
' each page for a newer version string. The check runs on a BackgroundWorker: RunCheck gathers the
' item data, bw_DoWork downloads each page and passes it to ExtractVersion, and bw_ProgressChanged
' writes each result back onto the ListView row given by the item's Id. The Id must equal the row
' index, so every add, delete or move ends in UpdateItem or RebuildId. Stopka is the cancel flag
' shared by the UI thread and the worker loop.
Imports System.IO
Imports System.Net
Imports System.IO.Compression

Partial Friend Class frmMain
    ' variables
    Private WithEvents bw As System.ComponentModel.BackgroundWorker = New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Cancel flag: set on the UI thread by Stop or a second RunCheck, and read by bw_DoWork after
    ''' each item, so the item in progress always finishes first.
    ''' </summary>
    Private Stopka As Boolean

#Region " Main Form "
    ''' <summary>
    ''' Order matters: the icons must be in IL before LoadProject gives rows their ImageKey, and
    ''' ShowConfirm must follow the settings load because it reads AUTO_CONFIRM.
    ''' </summary>
    Private Sub frMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' load program settings
        bVarious.LoadSettings(Me, "Main")
        Text = APP_NAME

        ' load icons
        IL.Images.Add(ICO_OK, My.Resources.StatusOK)
        IL.Images.Add(ICO_UNK, My.Resources.StatusUnk)
        IL.Images.Add(ICO_NEW, My.Resources.StatusUpdate)
        IL.Images.Add(ICO_ERR, My.Resources.StatusError)
        IL.Images.Add(ICO_WARN, My.Resources.StatusWarning)
        IL.Images.Add(ICO_RUN, My.Resources.Www)

        ' load VER file
        If (FileExist(VER_FILE, False) = True) Then Call LoadProject(VER_FILE)

        ' show Confirm button
        Call ShowConfirm()

        ' adjust column widths
        lvVer.BeginUpdate()
        colDesc.AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        colOld.AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        ' The new-version column gets the width left after the other two, less 25 pixels; saved
        ' widths from earlier runs then replace all three computed values.
        colNew.Width = (lvVer.Width - colDesc.Width) - colOld.Width - 25
        colDesc.Width = GetSetting(APP_NAME, SETT_STR, "col1", CStr(colDesc.Width))
        colOld.Width = GetSetting(APP_NAME, SETT_STR, "col2", CStr(colOld.Width))
        colNew.Width = GetSetting(APP_NAME, SETT_STR, "col3", CStr(colNew.Width))
        lvVer.EndUpdate()

        'autostart check
        If (AUTO_MODE = True) Then Call mnuCheckAll_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' SaveProject is called without forcing, so the file is written only if CHANGE is set or an
    ''' item holds a confirmed new version.
    ''' </summary>
    Private Sub frMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' save window position
        Call bVarious.SaveWindowPosition(Me, "Main")

        ' save List View Column widths
        SaveSetting(APP_NAME, SETT_STR, "col1", CStr(colDesc.Width))
        SaveSetting(APP_NAME, SETT_STR, "col2", CStr(colOld.Width))
        SaveSetting(APP_NAME, SETT_STR, "col3", CStr(colNew.Width))

        ' save project if needed
        SaveProject(VER_FILE, False)
    End Sub

    Private Sub lvVer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvVer.SelectedIndexChanged
        Call EnableConfirm()
    End Sub

    Private Sub mnuOpen_Click(sender As Object, e As EventArgs) Handles mnuOpen.Click
        Dim sFile As String = OpenDlg("Version File (*.ver)", "Version Files|*.ver", "", "", False)
        If (sFile <> "") Then Call LoadProject(sFile)
    End Sub

    Private Sub mnuSave_Click(sender As Object, e As EventArgs) Handles mnuSave.Click
        Dim sFile As String = SaveDlg("Version File (*.ver)", "Version Files|*.ver", Path2File(VER_FILE), File2Path(VER_FILE))
        If (sFile <> "") Then Call SaveProject(sFile, True)
    End Sub

    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles tsExit.Click, mnuExit.Click
        Call Me.Close()
    End Sub

    ''' <summary>
    ''' Confirm is needed only when new versions are not accepted automatically, so all three
    ''' Confirm commands are hidden while AUTO_CONFIRM is on.
    ''' </summary>
    Private Sub ShowConfirm()
        Dim bStatus As Boolean = Not (AUTO_CONFIRM)
        mnuConfirm.Visible = bStatus
        cmuConfirm.Visible = bStatus
        tsConfirm.Visible = bStatus
    End Sub

    Private Sub EnableConfirm()
        If (lvVer.SelectedItems.Count = 0) Then Exit Sub
        ' Confirm is enabled only for a row whose last check found a different version (ICO_NEW).
        mnuConfirm.Enabled = (CType(lvVer.SelectedItems(0).Tag, stVER).Ico = ICO_NEW)
        cmuConfirm.Enabled = mnuConfirm.Enabled
        tsConfirm.Enabled = mnuConfirm.Enabled
    End Sub

    Private Sub mnuCheckAll_Click(sender As Object, e As EventArgs) Handles tsCheckAll.Click, mnuCheckAll.Click
        Call DoCheck(False)
    End Sub

    Private Sub mnuCheckPage_Click(sender As Object, e As EventArgs) Handles tsCheckPage.Click, mnuCheckPage.Click, cmuCheckPage.Click
        If (lvVer.SelectedItems.Count = 0) Then Exit Sub
        Call DoCheck(True)
    End Sub

    Private Sub DoCheck(bSelected As Boolean)
        ' A Tag of "X" means a check is running, so the same button acts as Stop: it restores the
        ' Run image and sets Stopka, and the worker ends after its current item.
        If (CStr(tsCheckAll.Tag) = "X") Then ' red = changed to stop
            mnuCheckAll.Image = My.Resources.RunAll
            tsCheckAll.Image = My.Resources.RunAll
            tsCheckAll.Tag = ""
            ' cancel thread
            Stopka = True
            AUTO_MODE = False       'not needed, but for safe
            Exit Sub
        End If

        ' initialize for new run
        tsCheckAll.Tag = "X"
        mnuCheckAll.Image = My.Resources.Stop_
        tsCheckAll.Image = My.Resources.Stop_
        ' NEW_CNT is reset here before each run and counted up in bw_ProgressChanged; the
        ' completion handler reports it and uses it to decide on auto-closing.
        NEW_CNT = 0

        If (bSelected = True) Then Call RunCheck(lvVer.SelectedItems(0)) Else Call RunCheck(Nothing)
    End Sub

    Private Sub cmuConfirm_Click(sender As Object, e As EventArgs) Handles tsConfirm.Click, mnuConfirm.Click, cmuConfirm.Click
        If (lvVer.SelectedItems.Count = 0) Then Exit Sub
        ' Confirmed is read by SaveProject, which then writes VerNew as the stored old version;
        ' UpdateItem puts the changed data back into the row's Tag.
        Dim ver As stVER = lvVer.SelectedItems(0).Tag
        ver.Confirmed = True
        Call UpdateItem(lvVer.SelectedItems(0), ver)
    End Sub

    Private Sub tsVisit_Click(sender As Object, e As EventArgs) Handles tsVisit.Click, mnuVisit.Click, cmuVisit.Click
        If (lvVer.SelectedItems.Count = 0) Then Exit Sub
        Dim ver As stVER = lvVer.SelectedItems(0).Tag
        Run(ver.Www, "")
    End Sub

    Private Sub cmuCopy_Click(sender As Object, e As EventArgs) Handles cmuCopy.Click, mnuCopy.Click
        If (lvVer.SelectedItems.Count = 0) Then Exit Sub
        Dim ver As stVER = lvVer.SelectedItems(0).Tag
        Clipboard.Clear()
        Clipboard.SetText(ver.Www)
    End Sub

    Private Sub tsAdd_Click(sender As Object, e As EventArgs) Handles tsAdd.Click, mnuAdd.Click
        Dim dlg As New frmEdit()
        dlg.bNewOrEdit = True
        Dim bDlgState As DialogResult = dlg.ShowDialog(Me)
        If (bDlgState <> Windows.Forms.DialogResult.Cancel) Then
            ' we have to add new item
            Dim itm As New ListViewItem(New String() {"", "", ""})
            ' The row must be in the list before UpdateItem runs, because UpdateItem takes the Id
            ' from the row's index.
            lvVer.Items.Add(itm)
            Call UpdateItem(itm, dlg.ver)
            ' scroll and make visible last item
            itm.Selected = True
            itm.Focused = True
            ' just flag that something was changed
            CHANGE = True
        End If
    End Sub

    Private Sub tsEdit_Click(sender As Object, e As EventArgs) Handles tsEdit.Click, mnuEdit.Click, cmuEdit.Click
        Dim dlg As New frmEdit()
        If (lvVer.SelectedItems.Count = 0) Then Exit Sub
        Dim ver As stVER = lvVer.SelectedItems(0).Tag
        dlg.bNewOrEdit = False
        dlg.ver = ver
        Dim bDlgState As DialogResult = dlg.ShowDialog(Me)
        If (bDlgState <> DialogResult.Cancel) Then
            Call UpdateItem(lvVer.SelectedItems(0), dlg.ver)
            ' just flag that something was changed
            CHANGE = True
        End If
    End Sub

    ''' <summary>
    ''' Single place that copies item data into a row; it also sets Id to the row's current index
    ''' and stores the data in Tag, which bw_ProgressChanged later uses to find the row.
    ''' </summary>
    Private Sub UpdateItem(ByRef itm As ListViewItem, ver As stVER)
        itm.ImageKey = ver.Ico
        itm.Text = ver.Caption
        itm.SubItems(1).Text = ver.VerOld
        itm.SubItems(2).Text = ver.VerNew
        itm.ToolTipText = ver.ToolTip
        ver.Id = itm.Index  ' save Item index in Main ListView and to Tag for later use
        itm.Tag = ver
        itm.BackColor = ver.Farba
    End Sub

    Private Sub tsDelete_Click(sender As Object, e As EventArgs) Handles tsDelete.Click, mnuDelete.Click, cmuDelete.Click
        If (lvVer.SelectedItems.Count = 0) Then Exit Sub
        Dim iSel As Integer = lvVer.SelectedItems(0).Index
        lvVer.Items.Remove(lvVer.SelectedItems(0))
        If (lvVer.Items.Count > 0) Then
            ' With rows 0..2 and row 2 deleted, Count becomes 2, equal to iSel, so the selection
            ' moves back to row 1.
            If (lvVer.Items.Count = iSel) Then iSel -= 1    ' last item removed
            lvVer.Items.Item(iSel).Selected = True          ' select item
            lvVer.Items.Item(iSel).Focused = True           ' scroll in visibility
        End If
        ' Removing a row shifts the indexes of all rows after it, so every Id is reset.
        Call RebuildId()
        ' just flag that something was changed
        CHANGE = True
    End Sub

    ''' <summary>
    ''' Runs each row through UpdateItem so that every stored Id equals its row's index again.
    ''' </summary>
    Private Sub RebuildId()
        Dim itm As ListViewItem
        Dim ver As stVER
        For Each itm In lvVer.Items
            ver = itm.Tag
            Call UpdateItem(itm, ver)
        Next itm
    End Sub

    Private Sub tsUp_Click(sender As Object, e As EventArgs) Handles tsUp.Click, mnuUp.Click
        Call MoveItems(-1, 0)
    End Sub

    Private Sub tsDown_Click(sender As Object, e As EventArgs) Handles tsDown.Click, mnuDown.Click
        Call MoveItems(1, lvVer.Items.Count - 1)
    End Sub

    ''' <summary>
    ''' iStep is -1 or +1, and iNotAllowed is the index where that move would leave the list: 0 for
    ''' up, the last index for down.
    ''' </summary>
    Private Sub MoveItems(iStep As Integer, iNotAllowed As Integer)
        If (lvVer.SelectedItems.Count = 0) Then Exit Sub
        If (lvVer.SelectedItems(0).Index = iNotAllowed) Then Exit Sub
        Dim itm1 As ListViewItem = lvVer.SelectedItems(0)
        Dim itm2 As ListViewItem = lvVer.Items(itm1.Index + iStep)
        Dim ver1 As stVER = itm1.Tag
        Dim ver2 As stVER = itm2.Tag
        ' Rows stay in place while their data is swapped; UpdateItem gives each moved item the Id
        ' of its new row.
        Call UpdateItem(itm1, ver2)
        Call UpdateItem(itm2, ver1)
        ' scroll in visibility
        itm2.Selected = True
        itm2.Focused = True
        ' flag change
        CHANGE = True
    End Sub

    Private Sub mnuOptions_Click(sender As Object, e As EventArgs) Handles mnuOptions.Click
        Dim dlg As New frmSet()
        dlg.ShowDialog(Me)
        Call ShowConfirm()
    End Sub

    Private Sub mnuHome_Click(sender As Object, e As EventArgs) Handles mnuHome.Click
        Run("http://www.homepage.example", "")
    End Sub

    Private Sub mnuFacebook_Click(sender As Object, e As EventArgs) Handles mnuFacebook.Click
        Run("https://www.facebook.com/SamplePage/", "")
    End Sub

    Private Sub mnuEmail_Click(sender As Object, e As EventArgs) Handles mnuEmail.Click
        Run("mailto:author@mail.example?subject=Version Checker " & APP_VER & " Question", "")
    End Sub

    Private Sub mnuAbout_Click(sender As Object, e As EventArgs) Handles mnuAbout.Click
        ' Build is read as a day count and Revision as two-second steps from a fixed base date,
        ' the way automatic assembly versioning numbers builds.
        Dim sDate As String = Format(DateAdd(DateInterval.Day, My.Application.Info.Version.Build, New DateTime(2000, 1, 1)), "d")
        Dim sTime As String = Format(DateAdd(DateInterval.Second, My.Application.Info.Version.Revision * 2, New DateTime(2000, 1, 1)), "t")
        MsgBox(APP_NAME & APP_VER & " (" & sDate & " " & sTime & ")" & vbLf & _
               "Mail: author@mail.example" & vbLf & _
               "http://www.homepage.example" & vbLf & _
               "Copyright © " & Strings.Right(sDate, 4) & " Sample Author", MsgBoxStyle.Information, "About")
    End Sub
#End Region

#Region " Version "
    ''' <summary>
    ''' Each useful line holds six fields: caption, URL, first search string, second search string,
    ''' end string and last known version, for example
    ''' "App|url|Version|&lt;span&gt;|&lt;/span&gt;|1.0".
    ''' </summary>
    Private Sub LoadProject(subor As String)
        Dim sRows As String()
        Dim sRow As String
        Dim itm As ListViewItem
        Dim ver As stVER

        VER_FILE = subor
        lvVer.Items.Clear()

        Dim encoding As System.Text.Encoding = GetFileEncoding(subor)
        For Each sRow In System.IO.File.ReadAllLines(subor, encoding)   ' CHANGED 4.3 add encoding support
            ' Empty lines and lines beginning with "#" are skipped.
            If (sRow = "" Or sRow.StartsWith("#")) Then Continue For   ' comment
            sRows = sRow.Split("|")
            ' A line whose split gives any count other than six fields is dropped without notice,
            ' so a "|" inside a field makes its line disappear.
            If (sRows.Length <> 6) Then Continue For ' 6 columns expected
            ver.Caption = sRows(0)
            ver.Www = sRows(1)
            ver.Str_S1 = sRows(2)
            ver.Str_S2 = sRows(3)
            ver.Str_E = sRows(4)
            ver.VerOld = sRows(5)
            ver.VerNew = ""
            ver.Ico = ICO_UNK
            ver.ToolTip = ver.Www
            itm = New ListViewItem(New String() {"", "", ""})
            lvVer.Items.Add(itm)
            UpdateItem(itm, ver)
        Next

        ' set first item
        If (lvVer.Items.Count > 0) Then lvVer.Items.Item(0).Selected = True
    End Sub

    ''' <summary>
    ''' Reads only the first three bytes: EF BB BF means UTF-8 and FF FE means UTF-16 little-endian;
    ''' with any other start or any error while reading, ASCII is returned.
    ''' </summary>
    Private Function GetFileEncoding(filename As String) As System.Text.Encoding
        Dim enc() As Byte = {0, 0, 0}

        Try
            Using fs As New IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
                fs.Read(enc, 0, 3)
            End Using
            If (enc(0) = &HEF And enc(1) = &HBB And enc(2) = &HBF) Then Return System.Text.Encoding.UTF8
            If (enc(0) = &HFF And enc(1) = &HFE) Then Return System.Text.Encoding.Unicode
        Catch ex As Exception
        End Try

        Return System.Text.Encoding.ASCII
    End Function

    ''' <summary>
    ''' The whole list is rebuilt as a single string in the same six-field format that LoadProject
    ''' reads, with one line per row.
    ''' </summary>
    Private Sub SaveProject(subor As String, forceSave As Boolean)
        Dim sFileData As String = ""
        Dim ver As stVER

        For Each itm As ListViewItem In lvVer.Items
            ver = itm.Tag
            sFileData &= ver.Caption & "|" & ver.Www & "|" & ver.Str_S1 & "|" & ver.Str_S2 & "|" & ver.Str_E & "|" ' data
            ' A found version replaces the stored one only when it is confirmed or AUTO_CONFIRM is
            ' on; otherwise VerOld is written back, so unconfirmed results are lost when the list
            ' is saved.
            If (ver.Ico = ICO_NEW And (AUTO_CONFIRM = True Or ver.Confirmed = True)) Then
                sFileData &= ver.VerNew
                CHANGE = True ' they ask for confirm, then item was CONF -> save it
            Else
                sFileData &= ver.VerOld
            End If
            sFileData &= vbNewLine
        Next

        VER_FILE = subor
        ' VER_FILE is set even when nothing is written, so a later save goes to this path.
        If (CHANGE = True Or forceSave = True) Then WriteStringToFile(subor, sFileData)
    End Sub
#End Region

#Region " Internet "
    ''' <summary>
    ''' Gathers the data of either the given row or all rows into a list for the worker; a Nothing
    ''' argument means all rows.
    ''' </summary>
    Private Sub RunCheck(ByRef thisItm As ListViewItem)
        Dim ver As stVER
        Dim col As New List(Of stVER)

        ' background worker, support for worker progress reporting
        bw.WorkerSupportsCancellation = True
        bw.WorkerReportsProgress = True
        ' Calling this while the worker is busy cancels the run instead of starting a new one.
        If bw.IsBusy Then
            Stopka = True
            bw.CancelAsync()
            Exit Sub
        End If
        Stopka = False

        ' disable GUI
        EnableControls(False)

        ' load requested projects
        If (thisItm Is Nothing) Then
            ' consider all
            SB_BAR.Maximum = lvVer.Items.Count
            ' Icons are reset to unknown before the run, so rows not yet reached show no result
            ' from an earlier check.
            For Each itm As ListViewItem In lvVer.Items
                itm.ImageKey = ICO_UNK
                ver = itm.Tag
                col.Add(ver)
            Next itm
        Else
            ver = thisItm.Tag
            ' The progress bar runs up to the row's position, and Status later sets its value to
            ' Id + 1, so a single-row check fills the bar.
            SB_BAR.Maximum = ver.Id + 1
            col.Add(ver)
        End If

        ' begin
        bw.RunWorkerAsync(col)
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and never touches controls; every result reaches the UI through
    ''' ReportProgress.
    ''' </summary>
    Private Sub bw_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork
        Dim sData As String, sIco As String, sNewVer As String, ver As stVER
        Dim col As List(Of stVER) = e.Argument

        ' check all items async
        For Each ver In col
            sData = ""
            sIco = ICO_RUN
            sNewVer = ""

            ' update item icon & backcolor
            ver.Ico = sIco
            ' Each item is reported twice, first with the running icon and then with its result;
            ' only the second report can change the counters.
            bw.ReportProgress(0, ver)

            ' On failure Download returns the exception message in sData, and it is shown both as
            ' the new-version text and as the tooltip.
            If (Download(ver.Www, sData)) Then
                ' we've got data
                ExtractVersion(ver, sData, sIco, sNewVer)
            Else
                ' internet error
                sIco = ICO_ERR
                sNewVer = sData
                ver.ToolTip = sData
            End If

            ' update item icon & backcolor
            ver.Ico = sIco
            ver.VerNew = sNewVer
            bw.ReportProgress(0, ver)

            ' cancel queue
            If (Stopka = True) Then Exit For
        Next ver
    End Sub

    ''' <summary>
    ''' Runs on the UI thread; ver.Id selects the row to update, which is why Ids must match row
    ''' indexes.
    ''' </summary>
    Private Sub bw_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bw.ProgressChanged
        Dim ver As stVER = e.UserState

        ' set progress state & bar
        Status(ver.Caption, ver.Id + 1)

        ' update ListView icon & status
        If (ver.Ico = ICO_NEW) Then
            ' changed or new item
            NEW_CNT += 1
        ElseIf (ver.Ico = ICO_WARN Or ver.Ico = ICO_ERR) Then
            ' PROBLEM_CNT counts warnings and errors and, with NEW_CNT, stops auto mode from
            ' closing the window when anything needs attention.
            PROBLEM_CNT += 1
        End If

        lvVer.Items.Item(ver.Id).ImageKey = ver.Ico
        lvVer.Items.Item(ver.Id).SubItems(2).Text = ver.VerNew
        lvVer.Items.Item(ver.Id).ToolTipText = ver.ToolTip
        lvVer.Items.Item(ver.Id).Tag = ver
        lvVer.Items.Item(ver.Id).BackColor = ver.Farba
    End Sub

    ''' <summary>
    ''' After a cancel the status message is shown, but controls are still re-enabled and the
    ''' auto-close check still runs.
    ''' </summary>
    Private Sub bw_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        ' restore navigation buttons
        If (e.Error IsNot Nothing) Then
            ' had an error
            Status("Error: " & e.Error.Message, -1)
            ' After a worker error the method returns at once, so EnableControls and the
            ' auto-close check are not reached.
            Exit Sub
        ElseIf (Stopka = True) Then
            ' was manually canceled
            Status("The operation was canceled by the user", -1)
        Else
            ' completed normally
            Dim sText As String = "Done"
            ' For example, two changed pages give "Done (2 found)", and the progress bar is set
            ' back to 0.
            If (NEW_CNT > 0) Then sText &= " (" & NEW_CNT & " found)"
            Status(sText, 0)
        End If

        ' enable GUI
        EnableControls(True)

        ' autostart close
        If (AUTO_MODE = True And NEW_CNT = 0 And PROBLEM_CNT = 0) Then Close()
    End Sub

    ''' <summary>
    ''' Returns True with the page text in sOut, or False with the exception message in sOut; the
    ''' WebClient is disposed either way.
    ''' </summary>
    Friend Function Download(sURL As String, ByRef sOut As String) As Boolean
        Dim request = New WebClient()

        Try
            ' request string data
            request.Headers.Add(HttpRequestHeader.AcceptEncoding, "identity")
            request.Headers.Add(HttpRequestHeader.UserAgent, APP_NAME & APP_VER)
            ServicePointManager.SecurityProtocol = SecurityProtocolType.SystemDefault
            Dim stream = request.OpenRead(sURL)

            ' decompress gzip compression
            Dim fromServer As StreamReader
            ' Only a Content-Encoding of exactly "gzip" is decompressed; any other value is read
            ' as plain text.
            If (request.ResponseHeaders("Content-Encoding") = "gzip") Then
                Dim gzipStream = New GZipStream(stream, CompressionMode.Decompress)
                fromServer = New StreamReader(gzipStream)
            Else
                fromServer = New StreamReader(stream)
            End If

            ' read downloaded data
            sOut = fromServer.ReadToEnd()
            fromServer.Close()

            ' DEBUG
            If (DEBUG = True) Then
                ' The log sits next to the exe with ".log" in place of ".exe". It is deleted
                ' before writing, so it holds only the last page downloaded.
                Dim sLogFile As String = IO.Path.ChangeExtension(Application.ExecutablePath, ".log")
                If (FileExist(sLogFile, False) = True) Then System.IO.File.Delete(sLogFile)
                WriteStringToFile(sLogFile, sOut)
            End If
            Return True
        Catch ex As Exception
            ' return error
            sOut = ex.Message
            Return False
        Finally
            request.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Finds the text between the second search string and the end string, with the second string
    ''' searched only after the first; sIco and sNewVer return the result.
    ''' </summary>
    Public Sub ExtractVersion(ver As stVER, sWeb As String, ByRef sIco As String, ByRef sNewVer As String)
        ' remove CR & LF
        sWeb = sWeb.Replace(vbCrLf, "")
        sWeb = sWeb.Replace(vbLf, "")

        ' first string
        Dim iStarPos As Integer = sWeb.IndexOf(ver.Str_S1)
        If (iStarPos = -1) Then
            ' unable to locate string 1
            sIco = ICO_WARN
            sNewVer = "String 1 not found!"
            Exit Sub
        End If

        ' second string
        iStarPos = sWeb.IndexOf(ver.Str_S2, iStarPos + ver.Str_S1.Length)
        If (iStarPos = -1) Then
            ' unable to locate string 2
            sIco = ICO_WARN
            sNewVer = "String 2 not found!"
            Exit Sub
        End If
        ' The start moves past the second string, so the version text starts right after it.
        iStarPos += ver.Str_S2.Length

        ' end string
        Dim iEndPos As Integer = sWeb.IndexOf(ver.Str_E, iStarPos)
        If (iEndPos = -1) Then
            ' unable to locate end string
            sIco = ICO_WARN
            sNewVer = "End string not found!"
            Exit Sub
        End If

        ' we've got all valid positions
        sNewVer = sWeb.Substring(iStarPos, iEndPos - iStarPos).Trim
        ' For example, text "Version <span> 1.2.3 </span>" with end string "</span>" gives "1.2.3"
        ' after Trim; with VerOld "1.2.3" the result is OK with empty text, and any other value is
        ' NEW.
        If (ver.VerOld = sNewVer) Then
            ' version is equal to version string (NEW=different)
            sIco = ICO_OK
            sNewVer = ""
        Else
            ' versions are different
            sIco = ICO_NEW
        End If
    End Sub

    ''' <summary>
    ''' Also switches Check All between Run and Stop and sets the Tag that DoCheck tests, so while a
    ''' check runs only Stop stays usable.
    ''' </summary>
    Friend Sub EnableControls(bEnable As Boolean)
        ' Check All button works as Stop while running
        If (bEnable = True) Then
            mnuCheckAll.Image = My.Resources.RunAll
            tsCheckAll.Image = My.Resources.RunAll
            tsCheckAll.Tag = ""
        Else
            mnuCheckAll.Image = My.Resources.Stop_
            tsCheckAll.Image = My.Resources.Stop_
            tsCheckAll.Tag = "X"
        End If

        tsCheckPage.Enabled = bEnable
        tsVisit.Enabled = bEnable
        tsEdit.Enabled = bEnable
        tsAdd.Enabled = bEnable
        tsDelete.Enabled = bEnable
        tsUp.Enabled = bEnable
        tsDown.Enabled = bEnable
        tsExit.Enabled = bEnable
        mMAIN.Enabled = bEnable
        CMS.Enabled = bEnable
    End Sub

    Friend Sub Status(sText As String, iStep As Integer)
        SB_STATUS.Text = sText
        ' An iStep of -1 changes the status text and leaves the progress bar unchanged.
        If (iStep <> -1) Then SB_BAR.Value = iStep
    End Sub
#End Region

End Class
