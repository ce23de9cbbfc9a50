''' <summary>
''' Records the transmit audio as the equalizer makes it, and plays it back through the transmit
''' output. While IsRecording, the audio loop hands each block to MyRecord: it is kept while
''' recording, and replaced by the recorded one while playing.
''' </summary>
Public Class frmRecord
    ''' <summary>
    ''' Each entry is a copy of one output block; the UI thread and the audio thread both lock on
    ''' this list.
    ''' </summary>
    Private ReadOnly Blocks As New List(Of Short())
    Private Recording, Playing, Keyed As Boolean
    Private PlayIndex As Integer
    ' Two minutes of blocks at the most.
    Private Const MaxBlocks As Integer = 2000

    Private Sub frmRecord_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        GetWindowPos(Me)
        chkKeyRadio.Checked = CBool(GetSetting(Application.ProductName, "Recording", "chkKeyRadio", CStr(False)))
        ' Hooks TakeBlock into the audio loop; FormClosing sets MyRecord back to Nothing.
        MyRecord = AddressOf TakeBlock
    End Sub

    Private Sub chkKeyRadio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkKeyRadio.CheckedChanged
        SaveSetting(Application.ProductName, "Recording", "chkKeyRadio", CStr(chkKeyRadio.Checked))
    End Sub

    Private Sub btnRecord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRecord.Click
        ' Ends any recording or playback first, unkeying the radio if the last playback keyed it.
        StopAll()
        SyncLock Blocks
            ' Locked because TakeBlock may be adding a block on the audio thread at the same
            ' moment.
            Blocks.Clear()
        End SyncLock
        Recording = True
        frmMain.IsRecording = True
        lblStatus.Text = "Recording..."
    End Sub

    Private Sub btnPlay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPlay.Click
        StopAll()
        If Blocks.Count = 0 Then Exit Sub
        Keyed = chkKeyRadio.Checked
        ' Keyed holds the checkbox state at start, so StopAll unkeys only a radio this playback
        ' keyed, even if the box changes meanwhile.
        If Keyed Then frmMain.SetXcvrTxRx(True)
        PlayIndex = 0
        Playing = True
        frmMain.IsRecording = True
        lblStatus.Text = "Playing..."
    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStop.Click
        StopAll()
    End Sub

    Private Sub StopAll()
        frmMain.IsRecording = False
        Recording = False
        Playing = False
        If Keyed Then frmMain.SetXcvrTxRx(False)
        Keyed = False
        ' Each block holds CAPTURESIZE \ 4 samples: e.g. 200 blocks of 1024 samples at 22050 Hz
        ' show "9.3 s recorded".
        lblStatus.Text = "Stopped, " & Format(Blocks.Count * (frmMain.CAPTURESIZE \ 4) / CDbl(GetSetting(CurrentPreset, "Devices", "SampleRate", "22050")), "0.0") & " s recorded"
    End Sub

    ' Runs on the audio thread for each block.
    Private Sub TakeBlock(ByVal inbuffer() As Short, ByVal outBuffer() As Short)
        SyncLock Blocks
            If Recording Then
                ' Cloned so that later writes to outBuffer cannot change the kept block.
                Blocks.Add(CType(outBuffer.Clone(), Short()))
                ' StopAll touches the label, so it is posted to the UI thread; Recording stays
                ' True until it runs, so a few more blocks may be added.
                If Blocks.Count >= MaxBlocks Then BeginInvoke(New MethodInvoker(AddressOf StopAll))
            ElseIf Playing Then
                If PlayIndex < Blocks.Count Then
                    ' Replaces the outgoing block with the recorded one, one block per call, in
                    ' recorded order.
                    Array.Copy(Blocks(PlayIndex), outBuffer, outBuffer.Length)
                    PlayIndex += 1
                Else
                    ' Cleared at once so the blocks that arrive before StopAll runs pass through
                    ' unchanged.
                    Playing = False
                    BeginInvoke(New MethodInvoker(AddressOf StopAll))
                End If
            End If
        End SyncLock
    End Sub

    Private Sub frmRecord_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        StopAll()
        MyRecord = Nothing
        SaveWindowPos(Me)
    End Sub
End Class
