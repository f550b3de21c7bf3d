' Shared helpers for a version-checking Windows Forms application: global flags and names, a
' record type for each checked entry with its status colour, wrappers around the file and folder
' dialogs, path helpers, and saving of per-form window placement. The open and save dialogs both
' read the last used folder from the VB settings store under APP_NAME and SETT_STR and write the
' chosen folder back, so each dialog opens where the previous one ended. LoadSettings must run
' before a form is shown: it fills APP_VER, the SAVE_POS, DEBUG and AUTO_CONFIRM flags, AUTO_MODE
' and VER_FILE, then places the form. SaveWindowPosition writes the same "fr" plus key values that
' LoadSettings reads.
Imports System.IO
Imports System.Text

Module bVarious
    Friend Const APP_NAME As String = "Version Checker" 'aplication main name
    Friend APP_VER As String
    Friend VER_FILE As String
    Friend Const APP_WWW As String = "http://versionchecker.example"
    Friend Const MAIL As String = "user@mail.example"
    Friend Const SETT_APP As String = "VersionChecker"
    Friend Const SETT_STR As String = "Settings"

    Friend CHANGE As Boolean
    Friend DEBUG As Boolean
    Friend SAVE_POS As Boolean
    Friend AUTO_CONFIRM As Boolean
    Friend AUTO_MODE As Boolean
    Friend NEW_CNT As Integer
    Friend PROBLEM_CNT As Integer

    ''' <summary>
    ''' One checked entry: the page and search markers used to find a version, the old and new
    ''' version strings, a status code compared against the ICO_ constants, and whether the user
    ''' confirmed it.
    ''' </summary>
    Friend Structure stVER
        Friend Caption As String
        Friend Www As String
        Friend Str_S1 As String 'search string before
        Friend Str_S2 As String 'search string after
        Friend Str_E As String 'search string end
        Friend VerOld As String
        Friend VerNew As String
        Friend Ico As String
        Friend Id As Integer
        Friend ToolTip As String
        Friend Confirmed As Boolean
        ''' <summary>
        ''' Confirmed takes priority over status. Otherwise NEW, ERR and WARN each get their own
        ''' colour, and any other code (UNK, OK, RUN) gets the default window background.
        ''' </summary>
        Friend Function Farba() As Color
            If Confirmed Then
                Return Color.PaleGreen
            Else
                Select Case Ico
                    Case ICO_NEW : Return Color.PaleTurquoise
                    Case ICO_ERR : Return Color.Pink
                    Case ICO_WARN : Return Color.Moccasin
                    Case Else : Return SystemColors.Window
                End Select
            End If
        End Function
    End Structure

    Friend Const ICO_UNK As String = "UNK"
    Friend Const ICO_OK As String = "OK"
    Friend Const ICO_RUN As String = "RUN"
    Friend Const ICO_ERR As String = "ERR"
    Friend Const ICO_WARN As String = "WARN"
    Friend Const ICO_NEW As String = "NEW"

    ''' <summary>
    ''' The result starts as False and is set only when the file exists. A check that throws shows
    ''' its message and returns False.
    ''' </summary>
    Friend Function FileExist(ByVal sFile As String, ByVal bShowError As Boolean) As Boolean
        Try
            If File.Exists(sFile) Then FileExist = True
            If bShowError And Not FileExist Then MsgBox("File '" & sFile & "' not exist!", MsgBoxStyle.Critical, APP_NAME)
        Catch eA As Exception
            MsgBox("File check error:" & vbLf & eA.Message, MsgBoxStyle.Critical, APP_NAME)
        End Try
    End Function
    ''' <summary>
    ''' sDir is overwritten and True returned only when the user presses OK. Cancel leaves the
    ''' caller's folder unchanged.
    ''' </summary>
    Friend Function AskForDir(ByRef sDir As String) As Boolean
        Dim fbd As New FolderBrowserDialog
        With fbd : .SelectedPath = sDir : .Description = "Select output directory" : End With
        If fbd.ShowDialog = DialogResult.OK Then sDir = fbd.SelectedPath : AskForDir = True
        fbd.Dispose()
    End Function
    ''' <summary>
    ''' Returns an empty string on cancel. With several files selected, the paths are joined with
    ''' "|" and the remembered folder comes from the first file. For example, picking a.txt and
    ''' b.txt in C:\x returns "C:\x\a.txt|C:\x\b.txt" and stores C:\x as LastDir.
    ''' </summary>
    Friend Function OpenDlg(ByVal WindowTitle As String, ByVal FDescAndFExt As String, ByVal DefPath As String, ByVal DefFileName As String, ByVal MultiFiles As Boolean) As String
        Dim temp As String = ""
        Dim loc As String = ""
        Dim OpenFileDialog1 As New OpenFileDialog
        With OpenFileDialog1
            .CheckFileExists = True 'must exist 
            .Filter = FDescAndFExt
            .FilterIndex = 1
            .DefaultExt = "" 'automatic add extension
            .Title = WindowTitle
            .FileName = DefFileName
            ' An empty DefPath falls back to the remembered folder, and a folder that no longer
            ' exists falls back to the current directory.
            If DefPath = "" Then DefPath = GetSetting(APP_NAME, SETT_STR, "LastDir", CurDir()) 'get path from settings
            If Not DirExist(DefPath, False) Then DefPath = CurDir()
            .InitialDirectory = DefPath
            .Multiselect = MultiFiles 'Multi files
            If .ShowDialog() = DialogResult.OK Then
                If MultiFiles Then
                    For Each sItem As String In .FileNames
                        If temp = "" Then
                            temp &= sItem : loc = File2Path(sItem)
                        Else
                            temp &= "|" & sItem
                        End If
                    Next
                Else
                    temp = .FileName
                    loc = File2Path(temp)
                End If
                SaveSetting(APP_NAME, SETT_STR, "LastDir", loc) 'save path
            End If
        End With
        OpenDlg = temp
        OpenFileDialog1.Dispose()
    End Function
    ''' <summary>
    ''' Chooses the filter whose pattern matches DefFileName's extension, falls back to the "*.*"
    ''' filter, and returns the chosen full path or an empty string on cancel.
    ''' </summary>
    Friend Function SaveDlg(ByVal WindowTitle As String, ByVal FDescAndFExt As String, ByVal DefFileName As String, ByVal DefPath As String) As String
        Dim Vratane As String = ""
        Dim SaveFileDialog1 As New SaveFileDialog
        Dim fltIdx As Integer

        With SaveFileDialog1
            .Title = WindowTitle
            .Filter = FDescAndFExt
            .CheckPathExists = True 'path must exist

            ' For example, "list.ver" with filter "Text|*.txt|Ver|*.ver" searches for "*.ver" and
            ' gets index 2.
            Dim extFile As String = File2Ext(DefFileName)
            If extFile Is String.Empty Then
                'nemam priponu
                'pozriet pre vsetky subory
                fltIdx = FilterLookup(FDescAndFExt, "*.*")
            Else
                'mam priponu
                'pokusit sa najst filter pre priponu
                fltIdx = FilterLookup(FDescAndFExt, "*" & LCase(extFile))
                If fltIdx = -1 Then
                    'nenasiel sa filter s hladanou priponou
                    'takze hladam pre vsetky subory
                    fltIdx = FilterLookup(FDescAndFExt, "*.*")
                End If
            End If
            ' When no filter fits, the extension is stripped from the suggested name so the first
            ' filter's pattern is not contradicted.
            If fltIdx = -1 Then
                'ak by sa nenasiel ani vsetky subory, davam iba prvy
                DefFileName = FileExt2File(DefFileName)
                fltIdx = 1
            End If
            .FilterIndex = fltIdx
            .FileName = DefFileName
            If DefPath = "" Then DefPath = GetSetting(APP_NAME, SETT_STR, "LastDir", CurDir()) 'get path from settings
            If Not DirExist(DefPath, False) Then DefPath = CurDir()
            .InitialDirectory = DefPath
            If .ShowDialog = DialogResult.OK Then
                Vratane = .FileName
                SaveSetting(APP_NAME, SETT_STR, "LastDir", File2Path(.FileName)) 'save path
            End If
        End With
        SaveDlg = Vratane
        SaveFileDialog1.Dispose()
    End Function
    ''' <summary>
    ''' Filter strings alternate description and pattern separated by "|". Each pass skips past the
    ''' next "|" to read a pattern and counts pairs from 1, matching FilterIndex numbering. Trace
    ''' "Text|*.txt|Ver|*.ver" for "*.ver": pass 1 reads "*.txt" between positions 6 and 11. Pass 2
    ''' starts after the "|" at 15, finds no further "|", reads "*.ver" and returns 2.
    ''' </summary>
    Private Function FilterLookup(ByVal sFilters As String, ByVal sSearchExt As String) As Integer
        Dim ix As Integer
        Dim iLen As Integer
        Dim sFlt As String
        Dim iBegin As Integer = 1
        Do
            ix = ix + 1
            iBegin = InStr(iBegin, sFilters, "|") + 1
            iLen = InStr(iBegin, sFilters, "|")
            If iLen > 0 Then sFlt = Mid(sFilters, iBegin, iLen - iBegin) Else sFlt = Mid(sFilters, iBegin)
            ' Only the pattern is lowercased here, so callers pass the search text already
            ' lowercased. A combined pattern such as "*.txt;*.log" matches only as a whole.
            If LCase(sFlt) = sSearchExt Then
                Return ix 'nasiel
            End If
            iBegin = iLen + 1
        Loop Until iLen = 0
        ' Reached after the last pattern, when no later "|" exists, and yields -1.
        Return -1 'nenasiel
    End Function
    Friend Function FileExt2File(ByVal sFile As String) As String
        Return IO.Path.GetFileNameWithoutExtension(sFile)
    End Function
    Friend Function File2Ext(ByVal sFile As String) As String
        Return IO.Path.GetExtension(sFile)
    End Function
    Friend Function Path2File(ByVal sFile As String) As String
        Return IO.Path.GetFileName(sFile)
    End Function
    ''' <summary>
    ''' An empty name returns an empty string without calling GetDirectoryName.
    ''' </summary>
    Friend Function File2Path(ByVal sFile As String) As String
        Dim sVrat As String = ""
        If Not sFile = "" Then sVrat = IO.Path.GetDirectoryName(sFile)
        Return sVrat
    End Function
    Friend Function DirExist(ByVal sDir As String, ByVal bShowError As Boolean) As Boolean
        Try
            If Directory.Exists(sDir) Then DirExist = True
            If bShowError And Not DirExist Then MsgBox("Directory '" & sDir & "' doesn't exist!", MsgBoxStyle.Critical, APP_NAME)
        Catch eA As Exception
            MsgBox("Directory check error:" & vbLf & eA.Message, MsgBoxStyle.Critical, APP_NAME)
        End Try
    End Function
    ''' <summary>
    ''' Encoding.UTF8 writes a byte order mark, and an existing file is replaced. True is returned
    ''' only after the write completes; a failure is shown and returns False.
    ''' </summary>
    Friend Function WriteStringToFile(ByVal sFile As String, ByRef sTmp As String) As Boolean
        Try
            File.WriteAllText(sFile, sTmp, Encoding.UTF8)
            WriteStringToFile = True
        Catch eX As Exception
            MsgBox("Error saving '" & sFile & "'." & vbLf & eX.Message, MsgBoxStyle.Critical, APP_NAME)
        End Try
    End Function
    ''' <summary>
    ''' Disposing the Process object only releases its handle; the started program keeps running. A
    ''' missing program or failed start is reported instead of thrown.
    ''' </summary>
    Friend Sub Run(ByVal sPath As String, ByVal sParam As String)
        Try
            Dim app As New Process
            app.StartInfo.FileName = sPath
            app.StartInfo.Arguments = sParam
            app.Start()
            app.Dispose()
            app = Nothing
        Catch ex As Exception
            MsgBox("Problem to run:" & vbLf & sPath & vbLf & vbLf & ex.Message, MsgBoxStyle.Exclamation, APP_NAME)
        End Try
    End Sub

    Friend Sub LoadSettings(ByRef frm As Form, ByVal sKey As String)
        Dim iWCenter As Integer, iHCenter As Integer
        Dim iLeft As Integer, iTop As Integer, iWidth As Integer, iHeight As Integer
        ' The version gets a leading space and a minor part padded to two digits, so version 1.5
        ' becomes " 1.05".
        APP_VER = " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor.ToString("00")
        ' Flags are stored as "1" or "0". Saving position and automatic confirmation default to
        ' on, and debug defaults to off.
        SAVE_POS = (GetSetting(APP_NAME, SETT_STR, "SavePos", "1") = "1")
        DEBUG = (GetSetting(APP_NAME, SETT_STR, "Debug", "0") = "1")
        AUTO_CONFIRM = (GetSetting(APP_NAME, SETT_STR, "Automatic", "1") = "1")
        Dim sArgs() As String = System.Environment.GetCommandLineArgs
        Dim sTmp As String
        ' Argument 0 is the executable itself. "-a" in any case turns on automatic mode. Any other
        ' argument that names an existing file becomes VER_FILE, with the last one winning, while
        ' others show a missing-file message.
        If sArgs.Length > 1 Then
            For X As Integer = 1 To sArgs.GetUpperBound(0)
                sTmp = sArgs(X)
                If sTmp.ToLower = "-a" Then
                    AUTO_MODE = True
                ElseIf FileExist(sTmp, True) Then
                    'mam subor
                    VER_FILE = sTmp
                End If
            Next
        End If
        ' Without a file argument, a ".ver" file beside the executable is used.
        If VER_FILE = "" Then VER_FILE = IO.Path.ChangeExtension(System.Windows.Forms.Application.ExecutablePath, ".ver")

        ' Offsets that centre the form on the primary screen; they serve as defaults and as
        ' fallbacks for off-screen values.
        iWCenter = (Screen.PrimaryScreen.Bounds.Width - frm.Width) / 2
        iHCenter = (Screen.PrimaryScreen.Bounds.Height - frm.Height) / 2
        iWidth = frm.Width
        iHeight = frm.Height

        If SAVE_POS Then
            If GetSetting(APP_NAME, SETT_STR, "fr" & sKey & "Max", "0") = "1" Then
                frm.WindowState = FormWindowState.Maximized
            Else
                ' The stored strings are read back as whole pixel values, with the centred or
                ' current values as defaults when no setting exists yet.
                iLeft = GetSetting(APP_NAME, SETT_STR, "fr" & sKey & "Left", iWCenter)
                iTop = GetSetting(APP_NAME, SETT_STR, "fr" & sKey & "Top", iHCenter)
                iWidth = GetSetting(APP_NAME, SETT_STR, "fr" & sKey & "Width", iWidth)
                iHeight = GetSetting(APP_NAME, SETT_STR, "fr" & sKey & "Height", iHeight)
                ' Clamping happens only with one monitor, because with several monitors negative
                ' or large coordinates can lie on another screen. For example, a saved Left of
                ' -1200 on a single screen is replaced by the centre offset.
                If Screen.AllScreens.Length = 1 Then
                    'mam iba jeden monitor
                    If iLeft < 0 Or iLeft > Screen.PrimaryScreen.Bounds.Width Then iLeft = iWCenter
                    If iTop < 0 Or iTop > Screen.PrimaryScreen.Bounds.Height Then iTop = iHCenter
                    If iWidth > Screen.PrimaryScreen.Bounds.Width Then iWidth = frm.Width
                    If iHeight > Screen.PrimaryScreen.Bounds.Height Then iHeight = frm.Height
                End If
                frm.Left = iLeft : frm.Top = iTop
                frm.Width = iWidth : frm.Height = iHeight
            End If
        Else
            ' Without saved positions the form is only centred; its designed size is kept.
            frm.Left = iWCenter
            frm.Top = iHCenter
        End If
    End Sub

    ''' <summary>
    ''' For a maximized form only the flag is written, since LoadSettings ignores the stored bounds
    ''' when that flag is "1".
    ''' </summary>
    Friend Sub SaveWindowPosition(ByRef frm As Form, ByVal sKey As String)
        If frm.WindowState = FormWindowState.Maximized Then
            SaveSetting(APP_NAME, SETT_STR, "fr" & sKey & "Max", "1")
        Else
            ' Setting Normal first ensures a minimized form's bounds are not saved as its
            ' position.
            frm.WindowState = FormWindowState.Normal
            SaveSetting(APP_NAME, SETT_STR, "fr" & sKey & "Max", "0")
            SaveSetting(APP_NAME, SETT_STR, "fr" & sKey & "Height", frm.Height)
            SaveSetting(APP_NAME, SETT_STR, "fr" & sKey & "Width", frm.Width)
            SaveSetting(APP_NAME, SETT_STR, "fr" & sKey & "Left", frm.Left)
            SaveSetting(APP_NAME, SETT_STR, "fr" & sKey & "Top", frm.Top)
        End If
    End Sub
End Module
