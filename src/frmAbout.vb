Option Strict Off
Option Explicit On

''' <summary>
''' Shows the program's title, version and copyright from My.Application.Info.
''' </summary>
Friend Class frmAbout

    ''' <summary>
    ''' The labels are filled from the assembly information on each load, so they always match the
    ''' built program.
    ''' </summary>
    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        lblTitle.Text = My.Application.Info.Title
        ' Version.ToString gives the full dotted assembly version.
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString
        lblCopyright.Text = My.Application.Info.Copyright
    End Sub

    ''' <summary>
    ''' Closing is the dialog's only action; it changes no settings.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
