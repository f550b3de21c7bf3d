Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports VersionChecker

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: reach the program's private members, drive its dialogs and serve pages on 127.0.0.1.
''' </summary>
Friend Module Helpers
    ''' <summary>A list of three entries after a comment line; their pages are never fetched.</summary>
    Friend Const LIST As String = "# list" & vbLf & "Alpha|http://127.0.0.1:1/a|<b>|<i>|</i>|1.0" & vbLf & "Beta|http://127.0.0.1:1/b|<b>|<i>|</i>|2.0" & vbLf & "Gamma|http://127.0.0.1:1/c|<b>|<i>|</i>|3.0" & vbLf
    Private Const ANY As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    Friend Function CallPrivate(obj As Object, name As String, ParamArray args() As Object) As Object
        Return obj.GetType().GetMethod(name, ANY).Invoke(obj, args)
    End Function

    Friend Function FieldOf(obj As Object, name As String) As Object
        Return obj.GetType().GetField(name, ANY).GetValue(obj)
    End Function

    ''' <summary>A control or tool strip item that a form's designer declares.</summary>
    Friend Function Item(frm As Form, name As String) As Object
        Return frm.GetType().GetProperty(name, ANY).GetValue(frm)
    End Function

    ''' <summary>
    ''' A main form shown as the program shows it, with sFile as its list and bAuto as "-a" would
    ''' set it. The boxes that its start shows for the test host's own arguments are closed. The
    ''' debug log is turned off.
    ''' </summary>
    Friend Function MainWith(sFile As String, Optional bAuto As Boolean = False) As frmMain
        SaveSetting("Version Checker", "Settings", "Debug", "0")
        bVarious.VER_FILE = sFile
        bVarious.CHANGE = False
        bVarious.AUTO_MODE = bAuto
        Dim frm As New frmMain()
        Using New DialogDriver()
            frm.Show()
        End Using
        Return frm
    End Function

    Friend Sub Click(frm As Form, name As String)
        CType(Item(frm, name), ToolStripItem).PerformClick()
    End Sub

    Friend Function Status(frm As frmMain) As String
        Return CType(Item(frm, "SB_STATUS"), ToolStripStatusLabel).Text
    End Function

    Friend Function Captions(frm As frmMain) As String()
        Return Rows(frm).Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    Friend Function Icons(frm As frmMain) As String()
        Return Rows(frm).Items.Cast(Of ListViewItem)().Select(Function(i) i.ImageKey).ToArray()
    End Function

    ''' <summary>A page on which the patterns &lt;b&gt;Ver, &lt;i&gt; and &lt;/i&gt; find sVersion.</summary>
    Friend Function Page(sVersion As String) As String
        Return "<b>Ver</b> <i>" & sVersion & "</i>"
    End Function

    ''' <summary>A list file of entries "caption|page|known version" on srv, each with the patterns of Page.</summary>
    Friend Function ListFile(srv As TestServer, ParamArray entries() As String) As String
        Dim lines = entries.Select(Function(e) e.Split("|"c)).Select(Function(p) p(0) & "|" & srv.Url & p(1) & "|<b>Ver|<i>|</i>|" & p(2))
        Return TempFile("List.ver", String.Join(vbLf, lines) & vbLf)
    End Function

    ''' <summary>A copy of the built program in a new folder whose path has capitals; gives the executable.</summary>
    Friend Function CopyProgram() As String
        Dim sFrom = Path.GetDirectoryName(New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath)
        Dim sExe = TempFile(Path.Combine("Tools", "VersionChecker.exe"), Nothing)
        Directory.CreateDirectory(Path.GetDirectoryName(sExe))
        For Each sFile In Directory.GetFiles(sFrom)
            File.Copy(sFile, Path.Combine(Path.GetDirectoryName(sExe), Path.GetFileName(sFile)))
        Next
        Return sExe
    End Function

    Friend Function RunProgram(sExe As String, ParamArray args() As String) As Process
        Dim sArgs = String.Join(" ", {sExe}.Concat(args).Select(Function(a) """" & a & """"))
        Return Process.Start(New ProcessStartInfo("mono", sArgs) With {.UseShellExecute = False})
    End Function

    Friend Function Rows(frm As frmMain) As ListView
        Return Item(frm, "lvVer")
    End Function

    ''' <summary>Pumps the UI thread until cond holds; fails after 20 s.</summary>
    Friend Sub WaitFor(cond As Func(Of Boolean))
        Dim sw = Stopwatch.StartNew()
        Do Until cond()
            If sw.Elapsed.TotalSeconds > 20 Then Throw New TimeoutException()
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    Friend Function TempFile(sName As String, sText As String) As String
        Dim sDir = Path.Combine(Path.GetTempPath(), "vc-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sDir)
        Dim sFile = Path.Combine(sDir, sName)
        If sText IsNot Nothing Then File.WriteAllText(sFile, sText)
        Return sFile
    End Function

    Friend Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function
End Module

''' <summary>
''' While a modal window waits, closes each message box (keeping its text) and hands every other
''' open form to the given action.
''' </summary>
Friend Class DialogDriver
    Implements IDisposable
    Friend ReadOnly Boxes As New List(Of String)
    Private ReadOnly act As Action(Of Form)
    Private busy As Boolean
    Private WithEvents tmr As New System.Windows.Forms.Timer With {.Interval = 50}

    Friend Sub New(Optional act As Action(Of Form) = Nothing)
        Me.act = act
        tmr.Start()
    End Sub

    ''' <summary>Only the topmost modal window is handled, and the action runs after the tick.</summary>
    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(o) o.Modal)
        If f Is Nothing Then Return
        If f.GetType().Name = "MessageBoxForm" Then
            Boxes.Add(FieldOf(f, "msgbox_text"))
            f.Close()
        ElseIf act IsNot Nothing AndAlso Not busy Then
            busy = True
            f.BeginInvoke(New MethodInvoker(Sub()
                                                act(f)
                                                busy = False
                                            End Sub))
        End If
    End Sub

    ''' <summary>An action for a file dialog: types sFile as the name and presses Open or Save.</summary>
    Friend Shared Function Choose(sFile As String) As Action(Of Form)
        Return Sub(f)
                   For Each cb In f.Controls.OfType(Of ComboBox)().Where(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList)
                       cb.Text = sFile
                   Next
                   f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
               End Sub
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Dispose()
    End Sub
End Class

''' <summary>
''' A web server on 127.0.0.1 for the tests. It serves Pages by path (a path ending in ".gz" is sent
''' gzip-encoded), answers 404 for any other path and records each path asked for.
''' </summary>
Friend Class TestServer
    Implements IDisposable
    Friend ReadOnly Pages As New Dictionary(Of String, String)
    Friend ReadOnly Asked As New List(Of String)
    Friend ReadOnly Url As String = "http://127.0.0.1:" & FreePort() & "/"
    Private ReadOnly lst As New HttpListener

    Friend Sub New()
        lst.Prefixes.Add(Url)
        lst.Start()
        lst.BeginGetContext(AddressOf Serve, Nothing)
    End Sub

    Private Sub Serve(ar As IAsyncResult)
        Dim ctx As HttpListenerContext
        Try
            ctx = lst.EndGetContext(ar)
            lst.BeginGetContext(AddressOf Serve, Nothing)
        Catch
            Return
        End Try
        Dim sPath = ctx.Request.Url.AbsolutePath
        SyncLock Asked
            Asked.Add(sPath)
        End SyncLock
        Dim page As String = Nothing
        If Pages.TryGetValue(sPath, page) Then
            Dim data = Text.Encoding.UTF8.GetBytes(page)
            If sPath.EndsWith(".gz") Then
                Dim ms As New MemoryStream
                Using gz As New Compression.GZipStream(ms, Compression.CompressionMode.Compress)
                    gz.Write(data, 0, data.Length)
                End Using
                data = ms.ToArray()
                ctx.Response.AddHeader("Content-Encoding", "gzip")
            End If
            ctx.Response.ContentLength64 = data.Length
            ctx.Response.OutputStream.Write(data, 0, data.Length)
        Else
            ctx.Response.StatusCode = 404
        End If
        ctx.Response.Close()
    End Sub

    Friend Function WasAsked(sPath As String) As Boolean
        SyncLock Asked
            Return Asked.Contains(sPath)
        End SyncLock
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        lst.Close()
    End Sub
End Class
