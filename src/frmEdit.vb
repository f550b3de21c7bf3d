''' <summary>
''' Edits one bVarious.stVER record. When bNewOrEdit is False, Load fills the boxes from ver;
''' otherwise they start blank, so both fields must be set before the form loads. On OK, every box
''' is checked in turn, then the text is written back into ver and the form closes with
''' DialogResult.OK, leaving the result in ver. Caption, Www and init text are stored trimmed, while
''' the three string fields keep any surrounding spaces.
''' </summary>
Public Class frmEdit
    Friend bNewOrEdit As Boolean
    Friend ver As bVarious.stVER

    Private Sub frmEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bNewOrEdit = False Then
            txtCaption.Text = Me.ver.Caption
            txtWww.Text = Me.ver.Www
            txtString1.Text = ver.Str_S1
            txtString2.Text = ver.Str_S2
            txtEndStr.Text = ver.Str_E
            txtInit.Text = ver.VerOld
        End If
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' CheckEmpty returns True for an empty box, hence each Not. AndAlso stops at the first
        ' empty box, so only one message shows and focus lands there. The three string boxes pass
        ' False, so text made only of spaces counts as filled.
        If Not CheckEmpty(txtCaption) AndAlso Not CheckEmpty(txtWww) AndAlso Not CheckEmpty(txtString1, False) AndAlso
           Not CheckEmpty(txtString2, False) AndAlso Not CheckEmpty(txtEndStr, False) AndAlso Not CheckEmpty(txtInit) Then
            ver.Caption = txtCaption.Text.Trim()
            ver.Www = txtWww.Text.Trim()
            ver.Str_S1 = txtString1.Text
            ver.Str_S2 = txtString2.Text
            ver.Str_E = txtEndStr.Text
            ver.VerOld = txtInit.Text.Trim()
            ' Every save, new or edited, copies Www into ToolTip, resets Ico to ICO_UNK and clears
            ' VerNew.
            ver.ToolTip = ver.Www
            ver.Ico = ICO_UNK
            ver.VerNew = ""
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' The box's Tag names the field in the message, so each checked box needs a non-null Tag.
    ''' </summary>
    Private Function CheckEmpty(txtBox As TextBox, Optional bTrim As Boolean = True) As Boolean
        Dim text As String
        text = txtBox.Text
        If bTrim Then text = text.Trim()
        If text = "" Then
            MsgBox("Please enter " & txtBox.Tag.ToString() & "!", MsgBoxStyle.Exclamation, APP_NAME)
            txtBox.Focus()
            CheckEmpty = True
            Exit Function
        Else
            CheckEmpty = False
        End If
    End Function
    ''' <summary>
    ''' Closes without writing anything into ver.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub
End Class
