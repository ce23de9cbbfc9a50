''' <summary>
''' Explains the tray behaviour and lets the user opt out of seeing this warning again. The checkbox
''' starts ticked on every load, so closing without unticking it stores ShowTrayWarning as False. On
''' close, unless NoBalloonTips is set, the main form's tray icon shows a balloon tip for 3000 ms.
''' </summary>
Public Class frmTrayWarning
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub frmTrayWarning_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If GetSetting(Application.ProductName, "Windows", "NoBalloonTips", False) = False Then
            frmMain.NotifyIcon1.ShowBalloonTip(3000)
        End If
        If CheckBox1.Checked = True Then
            SaveSetting(Application.ProductName, "Windows", "ShowTrayWarning", False)
        Else
            SaveSetting(Application.ProductName, "Windows", "ShowTrayWarning", True)
        End If
    End Sub

    Private Sub frmTrayWarning_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckBox1.Checked = True
    End Sub
End Class
