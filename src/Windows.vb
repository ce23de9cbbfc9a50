''' <summary>
''' Keeps each form's position and size in the settings under the form's name.
''' </summary>
Module Windows
    ' The one hidden window that owns every help window, so that a help window is not owned by
    ' the dialog that opened it, and no new window is made for each click on Help.
    Public ReadOnly HelpParent As New Form

    Public Sub SaveWindowPos(ByVal f As Form)
        If f.WindowState <> FormWindowState.Normal Then Exit Sub
        SaveSetting(Application.ProductName, "Windows", f.Name & "Left", CStr(f.Left))
        SaveSetting(Application.ProductName, "Windows", f.Name & "Top", CStr(f.Top))
        SaveSetting(Application.ProductName, "Windows", f.Name & "Width", CStr(f.Width))
        SaveSetting(Application.ProductName, "Windows", f.Name & "Height", CStr(f.Height))
    End Sub

    Public Sub GetWindowPos(ByVal f As Form)
        Dim Left As String = GetSetting(Application.ProductName, "Windows", f.Name & "Left", "")
        If Left = "" Then Exit Sub
        f.StartPosition = FormStartPosition.Manual
        f.Location = New Point(CInt(Left), CInt(GetSetting(Application.ProductName, "Windows", f.Name & "Top", "0")))
        f.Size = New Size(CInt(GetSetting(Application.ProductName, "Windows", f.Name & "Width", CStr(f.Width))),
                          CInt(GetSetting(Application.ProductName, "Windows", f.Name & "Height", CStr(f.Height))))
    End Sub
End Module
