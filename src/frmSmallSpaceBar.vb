Public Class frmSmallSpaceBar


    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        TopMost = sender.checked
        SaveSetting(Application.ProductName, "Windows", "SmallSpaceBar", sender.checked)
        ' If the 'on top' check box is marked, then hide the
        ' form icon in the task bar.
        If sender.checked = False Then
            ShowInTaskbar = True
        Else
            ShowInTaskbar = False
        End If

    End Sub

    Private Sub frmSmallSpaceBar_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' If the 'on top' check box is NOT checked then show
        ' this form's icon in the task bar when the form is
        ' active.
        If Not CheckBox1.Checked Then
            ShowInTaskbar = True
        End If
    End Sub

    Private Sub frmSmallSpaceBar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' SaveWindowPos
        SaveWindowPos(Me)
        Timer1.Dispose()
    End Sub

    Private Sub frmSmallSpaceBar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting Checked raises CheckedChanged, which applies TopMost and the taskbar choice;
        ' with nothing stored the window starts on top. A stored False raises no event, since the
        ' box starts unchecked.
        CheckBox1.Checked = GetSetting(Application.ProductName, "Windows", "SmallSpaceBar", True)
        ' GetWindowPos
        GetWindowPos(Me)
    End Sub

    ' This button is used to push either the mouse or the keyboard for 
    ' toggling Rx/Tx if this window has the focus.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If frmMain.EqMode = 1 Then
            ' Exit Sub keeps the next line from testing EqInTx again after the switch to Rx.
            If frmMain.EqInTx Then frmMain.SpaceBarPressed = False : frmMain.SetXcvrTxRx(False) : Exit Sub
            ' Going to Tx only sets the flag; only the switch to Rx is made here.
            If Not frmMain.EqInTx Then frmMain.SpaceBarPressed = True : Exit Sub
        Else
            If RadioInTx Then frmMain.SpaceBarPressed = False : frmMain.SetXcvrTxRx(False) : Exit Sub
            If Not RadioInTx Then frmMain.SpaceBarPressed = True
        End If

    End Sub

    ''' <summary>
    ''' A click on the form's free area toggles just like the button.
    ''' </summary>
    Private Sub frmSmallSpaceBar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        Button1.PerformClick()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The label is refreshed only on the timer's default 100 ms tick, so it can lag the radio
        ' state.
        If RadioInTx Then ChangeText(Button1, "In Tx") : Exit Sub
        ChangeText(Button1, "In RX")
    End Sub

End Class
