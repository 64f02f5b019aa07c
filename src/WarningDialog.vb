Option Strict Off
Option Explicit On
''' <summary>
''' Shown when USB programming is chosen. The main form is disabled while it shows, and its OK
''' gives the main form back.
''' </summary>
Public Class WarningDialog

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        frmDynaDimmer.Enabled = True
        frmDynaDimmer.Visible = True
        Me.Close()
    End Sub

End Class
