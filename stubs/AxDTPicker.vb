' Stand-in for the ActiveX date/time picker AxMSComCtl2.AxDTPicker (MSCOMCT2.OCX), which needs COM
' and is not to be had here. A time picker built on the Windows Forms one, with only the members
' the program uses: Value holds the date as well as the chosen time, and OcxState is kept but
' holds no ActiveX state.
Namespace Global.AxMSComCtl2
    Public Class AxDTPicker
        Inherits System.Windows.Forms.DateTimePicker
        Implements System.ComponentModel.ISupportInitialize

        Public Sub New()
            Format = System.Windows.Forms.DateTimePickerFormat.Time
            ShowUpDown = True
        End Sub

        Public Property OcxState As System.Windows.Forms.AxHost.State

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
