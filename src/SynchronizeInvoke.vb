''' <summary>
''' Marshals Windows Forms control updates onto the thread that owns the control, so worker or audio
''' threads can change the UI. Each Change method checks InvokeRequired and, if it is set, calls
''' itself again through a matching delegate; that second call runs on the UI thread and takes the
''' direct branch. Most methods use Invoke and wait for the update. ChangeValue and ChangeTextAppend
''' use BeginInvoke, which queues the update and returns at once.
''' </summary>
Public Module SynchronizeInvoke
    Public Delegate Sub _record(ByVal inbuffer() As Short, ByVal outBuffer() As Short)
    Public Delegate Sub ChangeTextDelegate(ByVal ctrl As Control, ByVal v As String)
    Public Delegate Sub ChangeTextAppendDelegate(ByVal ctrl As TextBox, ByVal v As String)
    Public Delegate Sub ChangeEnableDelegate(ByVal Crtle As Control, ByVal v As Boolean)
    Public Delegate Sub ChangeSliderValueDelegate(ByVal Crtl As TrackBar, ByVal v As Long)
    Public Delegate Sub ChangeComboIndexDelegate(ByVal Crtl As ComboBox, ByVal v As Integer)
    Public Delegate Sub ChangeComboItemDelegate(ByVal Crtl As ComboBox, ByVal v As String)
    Public Delegate Sub ChangeForeColorDelegate(ByVal Crtl As Control, ByVal v As System.Drawing.Color)
    Public Delegate Sub ChangeRadioCheckedDelegate(ByVal Crtl As Control, ByVal v As Boolean)
    Public Delegate Sub ChangeProgressBarStyleDelegate(ByVal Crtl As Control, ByVal v As Integer)
    Public MyRecord As _record
    Public Delegate Sub ChangeValueDelegate(ByVal ctrl As ProgressBar, ByVal v As Integer)

    ''' <summary>
    ''' Posts asynchronously and swallows every exception. A Nothing control is skipped in both
    ''' branches.
    ''' </summary>
    Public Sub ChangeValue(ByVal ctrl As ProgressBar, ByVal v As Integer)
        Try
            If ctrl IsNot Nothing AndAlso ctrl.InvokeRequired Then
                ctrl.BeginInvoke(New ChangeValueDelegate(AddressOf ChangeValue), ctrl, v)
            Else
                If ctrl IsNot Nothing Then ctrl.Value = v
            End If
        Catch ex As Exception
        End Try
    End Sub

    '******************************************************************
    Public Sub ChangeBarStyle(ByVal ctrl As ProgressBar, ByVal v As Integer)
        ' v is cast to ProgressBarStyle, so callers pass the enum's integer value.
        ' ChangeValueDelegate is reused because its signature matches.
        If ctrl IsNot Nothing AndAlso ctrl.InvokeRequired Then
            ctrl.Invoke(New ChangeValueDelegate(AddressOf ChangeBarStyle), ctrl, v)
        Else
            ctrl.Style = CType(v, ProgressBarStyle)
        End If
    End Sub
    '******************************************************************
    Public Sub ChangeRadioChecked(ByVal ctrl As RadioButton, ByVal v As Boolean)
        'Changes the check property of a Radio Group Button
        If ctrl IsNot Nothing AndAlso ctrl.InvokeRequired Then
            ctrl.Invoke(New ChangeRadioCheckedDelegate(AddressOf ChangeRadioChecked), ctrl, v)
        Else
            ctrl.Checked = v
        End If
    End Sub
    '******************************************************************
    Public Sub ChangeForeColor(ByVal ctrl As Control, ByVal v As System.Drawing.Color)
        If ctrl IsNot Nothing AndAlso ctrl.InvokeRequired Then
            ctrl.Invoke(New ChangeForeColorDelegate(AddressOf ChangeForeColor), ctrl, v)
        Else
            ctrl.ForeColor = v
        End If
    End Sub

    '******************************************************************
    Public Sub ChangeText(ByVal ctrl As Control, ByVal v As String)
        Try
            ' A Nothing control reaches the direct assignment, and the resulting exception is
            ' swallowed, as is any failure from Invoke.
            If ctrl IsNot Nothing AndAlso ctrl.InvokeRequired Then
                ctrl.Invoke(New ChangeTextDelegate(AddressOf ChangeText), ctrl, v)
            Else
                ctrl.Text = v
            End If
        Catch ex As Exception
        End Try

    End Sub
    '*****************************************************************
    Public Sub ChangeEnableValue(ByVal ctrl As Control, ByVal v As Boolean)
        If ctrl IsNot Nothing AndAlso ctrl.InvokeRequired Then
            ctrl.Invoke(New ChangeEnableDelegate(AddressOf ChangeEnableValue), ctrl, v)
        Else
            ctrl.Enabled = v
        End If
    End Sub
    '*****************************************************************
    Public Sub ChangeSliderValue(ByVal ctrl As TrackBar, ByVal v As Long)
        ' The Long is narrowed with CInt, which throws if it falls outside the Integer range; the
        ' TrackBar also rejects values outside its own range.
        If ctrl IsNot Nothing AndAlso ctrl.InvokeRequired Then
            ctrl.Invoke(New ChangeSliderValueDelegate(AddressOf ChangeSliderValue), ctrl, v)
        Else
            ctrl.Value = CInt(v)
        End If
    End Sub

    '*****************************************************************
    Public Sub ChangeTextAppend(ByVal ctrl As TextBox, ByVal v As String)
        ' Adds a CR LF after v. The cross-thread call is posted with BeginInvoke, and errors from
        ' posting are discarded.
        If ctrl IsNot Nothing AndAlso ctrl.InvokeRequired Then
            Try
                ctrl.BeginInvoke(New ChangeTextDelegate(AddressOf ChangeTextAppend), ctrl, v)
            Catch ex As Exception
            End Try
        Else
            ctrl.AppendText(v & vbCrLf)
        End If
    End Sub

    Public Sub ChangeComboBoxItem(ByVal ctrl As ComboBox, ByVal v As String)
        If ctrl IsNot Nothing AndAlso ctrl.InvokeRequired Then
            ctrl.Invoke(New ChangeComboItemDelegate(AddressOf ChangeComboBoxItem), ctrl, v)
        Else
            ctrl.SelectedItem = v
        End If
    End Sub
    Public Sub ChangeComboBoxIndex(ByVal ctrl As ComboBox, ByVal v As Integer)
        If ctrl IsNot Nothing AndAlso ctrl.InvokeRequired Then
            ctrl.Invoke(New ChangeComboIndexDelegate(AddressOf ChangeComboBoxIndex), ctrl, v)
        Else
            ' -1 clears the selection. Any other index must exist in the list.
            ctrl.SelectedIndex = v
        End If
    End Sub

End Module
