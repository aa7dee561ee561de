Imports SQM160Comm.My

''' <summary>
''' The main window against the monitor stand-in, opened as the program opens it.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Opens the main window set to reach the stand-in over Ethernet, first run off.
    ''' </summary>
    Friend Shared Function OpenMain() As frmMain
        Return Ui.Run(Function()
                          If Not MyProject.Forms.frmMain.Visible Then
                              MySettings.Default.firstRun = False
                              MySettings.Default.CommType = COMM_ENET
                              MySettings.Default.EAddress = "127.0.0.1"
                              MySettings.Default.EPort = Ui.SimPort
                              MySettings.Default.Save()
                              MyProject.Forms.frmMain.Show()
                          End If
                          Return MyProject.Forms.frmMain
                      End Function)
    End Function

    <Fact>
    Public Sub StartGoesOnLineAndShowsVersionFilmsAndGraphs()
        Dim main As frmMain = OpenMain()
        Ui.Run(Sub()
                   Assert.Equal("SQM-160 Comm - [Ver. 2.05]", main.Text)
                   Assert.Equal(99, main.cboFilms.Items.Count)
                   Assert.True(main.cmdStartStop.Visible)
                   Assert.False(main.lblNotFound.Visible)
                   Assert.Equal(MySettings.Default.AvgRateGraphTitle, main.avgRateGraph.mainTitle)
               End Sub)
    End Sub
End Class
