Imports System.IO
Imports VersionChecker

''' <summary>One test a job of ../shared/JOBS.md, each through the program's own forms and handlers.</summary>
Public Class JobTests
    Private Const LIST As String = "# list" & vbLf & "Alpha|http://127.0.0.1:1/a|<b>|<i>|</i>|1.0" & vbLf & "Beta|http://127.0.0.1:1/b|<b>|<i>|</i>|2.0" & vbLf

    <Fact>
    Public Sub OpenListFromFileMenu()
        Dim frm = MainWith(TempFile("Empty.ver", ""))
        Dim sFile = TempFile("Other List.ver", LIST)
        Using New DialogDriver(DialogDriver.Choose(sFile))
            CType(Item(frm, "mnuOpen"), ToolStripMenuItem).PerformClick()
        End Using
        Assert.Equal({"Alpha", "Beta"}, Rows(frm).Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        Assert.Equal(sFile, bVarious.VER_FILE)
    End Sub
End Class
