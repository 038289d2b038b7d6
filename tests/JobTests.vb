Imports ASD20
Imports Microsoft.Win32
Imports Program = ASD20.My.MyProject

Public Class JobTests
    Private ReadOnly Property Main As Form1
        Get
            Return Program.Forms.Form1
        End Get
    End Property

    <Fact>
    Public Sub J1_StartsWithModesAndStoresTheExpiryDate()
        Ui.Run(Sub()
                   Main.Show()
                   Assert.Equal(New Object() {" ", "Fixed Time", "Relative Time", "Schedule Function"}, Main.CmbFunction.Items.Cast(Of Object).ToArray())
                   Assert.Equal(Today.AddDays(15), CDate(Stored("{48a878478e846b86a67}")))
                   Assert.StartsWith("This product will expire on " & CStr(Today.AddDays(15)), Main.SASNotifyIcon.BalloonTipText)
               End Sub)
    End Sub
End Class
