''' <summary>
''' A window whose button1 click closes it; an exception raised while closing is shown in an error
''' message box instead of propagating.
''' </summary>
Public Class GTAIVSavegameBackupToolAbout_f
    Public Sub New()
        InitializeComponent()
    End Sub
    Sub ok_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        Try
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GTAIVSavegameBackupTool", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
