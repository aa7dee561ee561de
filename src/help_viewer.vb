Public Class help_viewer
    Public helpfile As String = My.Application.Info.DirectoryPath & "\SQM160 COMM.htm"
    Public localfile As String = My.Application.Info.DirectoryPath & "\SQM160 COMM.htm"
    Private Sub help_viewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If helpfile.StartsWith("http://") Then
            browser.Navigate(helpfile)
        ElseIf Not System.IO.File.Exists(helpfile) Then
            MsgBox("help file NOT found at: " & helpfile)
        Else
            browser.Navigate("file:///" & helpfile)
        End If
        ' i drops by 100 after each 100 ms sleep, so the loop runs at most 100 times, about ten
        ' seconds, and blocks the form's thread while it waits.
        Dim i As Integer = 10000
        While browser.ReadyState = WebBrowserReadyState.Loaded And i > 0
            System.Threading.Thread.Sleep(100)
            i -= 100
        End While
        If i < 0 Then
            If Not System.IO.File.Exists(localfile) Then
                MsgBox("help file NOT found at: " & localfile)
            Else
                browser.Navigate("file:///" & localfile)
            End If
        End If
    End Sub
End Class
