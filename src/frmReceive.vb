''' <summary>
''' The receive pass band: named filters of the preset (section Filters, "low,high" in Hz), the
''' chosen one kept in CurrentRxFilter and given to the receive settings and frmMain.SetHighLow.
''' </summary>
Public Class frmReceive
    ''' <summary>
    ''' Set while FillList rebuilds the list, so the selection it makes fills the text boxes but
    ''' saves nothing and does not touch frmMain.
    ''' </summary>
    Private Filling As Boolean

    Private Sub frmReceive_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        GetWindowPos(Me)
        ' A preset with no Filters section is seeded with four "low,high" pairs in Hz before the
        ' list is filled.
        If GetAllSettings(CurrentPreset, "Filters") Is Nothing Then
            SaveSetting(CurrentPreset, "Filters", "SSB 2.4 kHz", "300,2700")
            SaveSetting(CurrentPreset, "Filters", "SSB 2.8 kHz", "200,3000")
            SaveSetting(CurrentPreset, "Filters", "AM 6 kHz", "100,6000")
            SaveSetting(CurrentPreset, "Filters", "CW 500 Hz", "450,950")
        End If
        ' The list reopens on the stored CurrentRxFilter name, if there is one.
        FillList(GetSetting(CurrentPreset, "CurrentRxFilter", "Name", ""))
    End Sub

    Private Sub FillList(ByVal selected As String)
        Filling = True
        lstFilters.Items.Clear()
        ' The key names (column 0) are the filter names shown in the list.
        Dim filters(,) As String = GetAllSettings(CurrentPreset, "Filters")
        If filters IsNot Nothing Then
            For i = 0 To filters.GetUpperBound(0)
                lstFilters.Items.Add(filters(i, 0))
            Next
        End If
        lstFilters.SelectedItem = selected
        Filling = False
    End Sub

    Private Sub lstFilters_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstFilters.SelectedIndexChanged
        If lstFilters.SelectedItem Is Nothing Then Exit Sub
        ' A missing key falls back to "10,3000". Splitting "300,2700" gives a low edge of 300 and
        ' a high edge of 2700.
        Dim band = GetSetting(CurrentPreset, "Filters", lstFilters.SelectedItem.ToString, "10,3000").Split(","c)
        txtName.Text = lstFilters.SelectedItem.ToString
        txtLow.Text = band(0)
        txtHigh.Text = band(1)
        ' The text boxes are filled even during FillList, but storing and applying the filter
        ' happen only on a real selection.
        If Filling Then Exit Sub
        SaveSetting(CurrentPreset, "CurrentRxFilter", "Name", txtName.Text)
        ' The low edge is the high-pass cutoff and the high edge is the low-pass cutoff. Both are
        ' written to the active memory section named by ControlGroup.
        SaveSetting(CurrentPreset, ControlGroup, "RxsldHighPass", band(0))
        SaveSetting(CurrentPreset, ControlGroup, "RxsldLowPass", band(1))
        ' While the equalizer is in transmit, the band is only stored, not applied to the live
        ' filter.
        If Not frmMain.EqInTx Then
            frmMain.SetHighLow(CInt(band(0)), CInt(band(1)))
            CalcFilter()
        End If
    End Sub

    ' A band that the receive sliders can hold: low 10 to 1000 Hz, high 500 to 6000 Hz, low under high.
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Dim low, high As Integer
        ' For example, 300 and 2700 pass. A low of 1200 with a high of 1100 fails because low must
        ' be under high.
        If txtName.Text.Trim = "" OrElse Not Integer.TryParse(txtLow.Text, low) OrElse Not Integer.TryParse(txtHigh.Text, high) _
            OrElse low < 10 OrElse low > 1000 OrElse high < 500 OrElse high > 6000 OrElse low >= high Then
            MsgBox("Give the filter a name, a low edge of 10 to 1000 Hz and a high edge of 500 to 6000 Hz above it.", MsgBoxStyle.Information, Application.ProductName)
            Exit Sub
        End If
        ' Saving under an existing name overwrites that filter.
        SaveSetting(CurrentPreset, "Filters", txtName.Text.Trim, low & "," & high)
        FillList(txtName.Text.Trim)
        ' FillList selected the saved name with Filling set, so nothing was applied. This explicit
        ' call makes the saved filter current.
        lstFilters_SelectedIndexChanged(lstFilters, EventArgs.Empty)
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
        If lstFilters.SelectedItem Is Nothing Then Exit Sub
        DeleteSetting(CurrentPreset, "Filters", lstFilters.SelectedItem.ToString)
        ' The stored CurrentRxFilter name is left as it was.
        FillList("")
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub frmReceive_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        SaveWindowPos(Me)
    End Sub
End Class
