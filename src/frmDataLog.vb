Option Strict Off
Option Explicit On

''' <summary>
''' Sets up the data log of a run: the log type (LOG_NONE, LOG_OVERWRITE, LOG_APPEND or
''' LOG_BYRUNNUM), the log file, the base name of the numbered files, the interval between rows and
''' the time bounds. OK stores them in the modUtil globals; Cancel leaves them.
''' </summary>
Friend Class frmDataLog

    ' The dialog is hidden, not unloaded, between showings, so the globals are put on it each time
    ' it becomes visible.
    Private Sub frmDataLog_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        Select Case gnLogType
            Case LOG_OVERWRITE
                optOverwrite.Checked = True
            Case LOG_APPEND
                optAppend.Checked = True
            Case LOG_BYRUNNUM
                optByRunNum.Checked = True
            Case Else
                optNone.Checked = True
        End Select
        txtLogFile.Text = gsLogFile
        txtBaseFile.Text = gsBaseLogFilename
        spnInterval.Value = Math.Min(Math.Max(CDec(gsloginterval), spnInterval.Minimum), spnInterval.Maximum)
        chkBound.Checked = gbDataLogBound
        spnStart.Value = Math.Min(Math.Max(glLogStart, spnStart.Minimum), spnStart.Maximum)
        spnEnd.Value = Math.Min(Math.Max(glLogEnd, spnEnd.Minimum), spnEnd.Maximum)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If optOverwrite.Checked Then
            gnLogType = LOG_OVERWRITE
        ElseIf optAppend.Checked Then
            gnLogType = LOG_APPEND
        ElseIf optByRunNum.Checked Then
            gnLogType = LOG_BYRUNNUM
        Else
            gnLogType = LOG_NONE
        End If
        gsLogFile = txtLogFile.Text.Trim
        gsBaseLogFilename = txtBaseFile.Text.Trim
        gsloginterval = spnInterval.Value
        gbDataLogBound = chkBound.Checked
        glLogStart = spnStart.Value
        glLogEnd = spnEnd.Value
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseLog.Click, cmdBrowseBase.Click
        Dim target As TextBox = If(sender Is cmdBrowseBase, txtBaseFile, txtLogFile)
        Dim FileSelect As New SaveFileDialog
        With FileSelect
            .Title = "Data Log File"
            .Filter = "Log files (*.log;*.txt)|*.log;*.txt|All files (*.*)|*.*"
            .FileName = target.Text
            .OverwritePrompt = False
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then target.Text = .FileName
        End With
    End Sub
End Class
