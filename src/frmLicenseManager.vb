Imports System.Security.Cryptography
Imports System.Text
''' <summary>
''' Lets a user sign in with email and password against a remote license database, list the
''' computers licensed under that account, register this computer, remove a registration and start a
''' purchase. Every database action first calls GetConnectionString, which starts BackgroundWorker1
''' to decode and test-open the connection string, then waits while pumping UI messages; the worker
''' hands its result back through the ConnectionString field. Passwords are sent and compared as
''' Encrypt's MD5 hex, and a machine's license key is MachineKey's hash of its machine id.
''' GetLicenses is the shared refresh after connect, add and delete, and it re-reads the email and
''' password boxes each time, so they must still hold valid credentials. Login details, the local
''' license key and display preferences live in the application's registry settings under the
''' License section.
''' </summary>
Public Class frmLicenseManager
    ''' <summary>
    ''' Account's licence limit, copied as text from the eq_license_available column by GetLicenses
    ''' or Button1_Click and converted to a number wherever it is compared.
    ''' </summary>
    Dim Max_License As String
    ''' <summary>
    ''' Purchase date shown in the status label: only the date part of purchase_date, or "N/A" when
    ''' it holds the 1/1/1980 value.
    ''' </summary>
    Dim DatePurchased As String
    ''' <summary>
    ''' Written by BackgroundWorker1_DoWork only after a successful test open and read by
    ''' GetConnectionString once the worker stops; it stays empty when the connection failed.
    ''' </summary>
    Private ConnectionString As String = ""

    'Encoded connection string (XOR 222)
    Private encConnectionString() As Integer = {}

    ''' <summary>
    ''' The form disposes itself on close, so each opening needs a new instance; the window position
    ''' is saved first, while the form still exists.
    ''' </summary>
    Private Sub frmLicenseManager_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Capture the window size and position
        Windows.SaveWindowPos(Me)
        Me.Dispose()
    End Sub

    Private Function GetConnectionString()

        ' The label doubles as a progress indicator: a dot is added every 100 ms while waiting.
        lblLicenseStatus.Text = "Connecting to License Server"
        ' Cleared before each attempt, so a failed test open or an already busy worker returns an
        ' empty string rather than an earlier result.
        ConnectionString = ""
        If BackgroundWorker1.IsBusy = False Then
            BackgroundWorker1.RunWorkerAsync()
            ' Blocks the caller until the worker ends, but DoEvents keeps the form painting and
            ' responsive; the Disposing check stops the wait if the form is torn down meanwhile.
            While BackgroundWorker1.IsBusy = True AndAlso Me.Disposing = False
                Threading.Thread.Sleep(100)
                Application.DoEvents()
                lblLicenseStatus.Text &= "."
                ' The label is reset once it grows past 60 characters, so the dots cycle instead
                ' of growing without limit.
                If lblLicenseStatus.Text.Length > 60 Then lblLicenseStatus.Text = "Connecting to License Server"
            End While
        End If

        ' Callers test for the empty string and skip their database work, leaving this message on
        ' screen.
        If ConnectionString = "" Then lblLicenseStatus.Text = "Unable to Connect to License Server"
        Return ConnectionString

    End Function

    Private Sub frmLicenseManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Restore the window size and position
        Windows.GetWindowPos(Me)
        ' SaveLogOn defaults to True, so on first run saved credentials are used and remembered.
        chkRememberLogin.Checked = GetSetting(Application.ProductName, "License", "SaveLogOn", True)
        If chkRememberLogin.Checked = True Then
            txtEmail.Text = GetSetting(Application.ProductName, "License", "Email", "").Trim
            ' The password is restored from the registry as typed, not hashed, so that Shown can
            ' sign in automatically.
            txtPassword.Text = GetSetting(Application.ProductName, "License", "LogOnPassword", "").Trim
        End If
        chkShowPassword.Checked = GetSetting(Application.ProductName, "License", "ShowPassword", False)
        If chkShowPassword.Checked = True Then
            txtPassword.UseSystemPasswordChar = False
        Else
            txtPassword.UseSystemPasswordChar = True
        End If
    End Sub

    Private Function VetLogIn() As Boolean
        txtEmail.Text = txtEmail.Text.Trim
        txtPassword.Text = txtPassword.Text.Trim
        ' Both fields are trimmed first, so input made only of spaces counts as empty.
        If txtEmail.Text = "" Or txtPassword.Text = "" Then 'Check for empty email address and password
            MsgBox("Email and/or Password Fields are Empty.", vbInformation, Application.ProductName)
            Return False
        End If

        Try
            ' The MailAddress object is only built to test the format; its constructor throws on a
            ' malformed address and the catch turns that into a message.
            Dim mail As New System.Net.Mail.MailAddress(txtEmail.Text.Trim)
        Catch ex As Exception
            MsgBox(txtEmail.Text & " does not appear to be a valid email.", vbInformation, Application.ProductName)
            txtEmail.Focus()
            Return False
        End Try
        Return True
    End Function

    Private Sub cmdConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnect.Click
        If VetLogIn() = True Then
            ' The button is disabled during the call; GetConnectionString pumps messages, so
            ' otherwise a second click could start a second query.
            cmdConnect.Enabled = False
            GetLicenses()
            cmdConnect.Enabled = True
        End If
    End Sub

    Sub GetLicenses()
        ListBox.Items.Clear()
        lblLicenseStatus.Text = ""

        Dim conn As New OleDb.OleDbConnection
        Dim mydb As DataSet = New DataSet()

        conn.ConnectionString = GetConnectionString()
        ' With no connection the routine jumps to its end label, skipping the list and status
        ' updates and leaving the failure message from GetConnectionString.
        If conn.ConnectionString = "" Then GoTo 10
        ' The password column is compared with a case-sensitive collation, so the stored hash must
        ' match Encrypt's lowercase hex exactly.
        Dim mySQLCommand As String = "SELECT * from sales where email=? and password COLLATE SQL_Latin1_General_CP1_CS_AS  = ?"
        Cursor.Current = Cursors.WaitCursor
        Dim mydataAdapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(mySQLCommand, conn)
        mydataAdapter.SelectCommand.Parameters.AddWithValue("@email", txtEmail.Text.Trim)
        mydataAdapter.SelectCommand.Parameters.AddWithValue("@password", Encrypt(txtPassword.Text.Trim))

        Try
            mydataAdapter.Fill(mydb)
            ' No matching sales row means a wrong email or password; the list stays empty and the
            ' add button keeps whatever state it had.
            If mydb.Tables(0).Rows.Count = 0 Then
                MsgBox("No Records Found" & ControlChars.Cr & ControlChars.Cr & "Please Check Email and/or Password", vbInformation, Application.ProductName)
                mydataAdapter.Dispose()
                mydb.Dispose()
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
        Catch Err As Exception
            MsgBox("Unknown Internet / Database Error" & ControlChars.Cr & ControlChars.Cr & Err.Message & ControlChars.Cr & ControlChars.Cr & "Check your Internet Connection.", vbCritical, Application.ProductName)
            mydataAdapter.Dispose()
            mydb.Dispose()
            Cursor.Current = Cursors.Default
            Exit Sub
        End Try

        ' Only the first sales row for the account is used for the date and licence limit.
        DatePurchased = mydb.Tables(0).Rows(0).Item("purchase_date").ToString
        If DatePurchased.Contains("1/1/1980") Then
            DatePurchased = "N/A"
        Else
            ' Keeps the text before the first space, which drops the time part of the date-time
            ' value; for example "3/5/2012 10:14:00 AM" becomes "3/5/2012".
            DatePurchased = DatePurchased.Substring(0, DatePurchased.IndexOf(" "))
        End If
        Max_License = mydb.Tables(0).Rows(0).Item("eq_license_available").ToString
        ' Second query: every computer already registered under this email, whose count is checked
        ' against Max_License.
        mydataAdapter = New OleDb.OleDbDataAdapter("SELECT * from eq_license where email=?", conn)
        mydataAdapter.SelectCommand.Parameters.AddWithValue("@email", txtEmail.Text.Trim)
        mydb = New DataSet()
        mydataAdapter.Fill(mydb)
        ' Example: with 3 registered computers and Max_License "5", 3 < 5 enables adding; with 5
        ' of 5 the button is disabled.
        If mydb.Tables(0).Rows.Count < Convert.ToInt32(Max_License) Then
            cmdAddComputer.Enabled = True
        Else
            cmdAddComputer.Enabled = False
        End If
        Dim ListItem As ListViewItem = New ListViewItem
        Dim alist(3) As String
        Dim sortindex As Integer = -1

        ' Column order here sets the ListView subitem order that cmdDeleteLicense_Click reads
        ' back: 0 computer name, 1 friendly name, 2 licence key, 3 machine id.
        Dim fieldname() As String = {"computer_name", "friendly_name", "license_key", "machine_id"}
        For iCtr As Integer = 0 To mydb.Tables(0).Rows.Count - 1
            ' A row is this machine's active registration when both the computer name and the
            ' locally stored licence key match; this computer is already licensed, so adding is
            ' disabled even below the limit.
            If mydb.Tables(0).Rows(iCtr).Item("computer_name") = My.Computer.Name And mydb.Tables(0).Rows(iCtr).Item("license_key") = GetSetting(Application.ProductName, "License", "License", "") Then
                cmdAddComputer.Enabled = False
                ' The row index can serve as the ListView index because the list was cleared at
                ' the start and rows are added in table order.
                sortindex = iCtr
            End If
            For ictr2 As Integer = 0 To 3
                alist(ictr2) = mydb.Tables(0).Rows(iCtr).Item(fieldname(ictr2)).ToString
                ' Dashes are inserted right to left so earlier positions do not shift: a
                ' 20-character key gets dashes at 15, 10, then 5, giving four groups of five, e.g.
                ' ABCDE-FGHIJ-KLMNO-PQRST.
                If ictr2 = 2 Then alist(ictr2) = alist(ictr2).Insert(15, "-").Insert(10, "-").Insert(5, "-")
            Next

            ListItem = New ListViewItem(alist)
            ListBox.Items.Add(ListItem)
        Next
        ' Highlights the row for this computer's own licence.
        If sortindex <> -1 Then ListBox.Items(sortindex).ForeColor = Color.Maroon

        lblLicenseStatus.Text = "Date Purchased : " & DatePurchased & "   (" & mydb.Tables(0).Rows.Count.ToString & " license(s) used out of " & Max_License & " available)"
        Cursor.Current = Cursors.Default
        mydataAdapter.Dispose()
        mydb.Dispose()
        conn.Dispose()
10:
    End Sub

    Private Sub ListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox.SelectedIndexChanged
        Try
            If ListBox.SelectedItems.Count > 0 Then
                cmdDeleteLicense.Enabled = True
            Else
                cmdDeleteLicense.Enabled = False
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdDeleteLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteLicense.Click
        ' Filled in ListView column order: computer name, friendly name, dashed licence key and
        ' machine id.
        Dim ItemText(3) As String
        Try
            For iCtr As Integer = 0 To 3
                ItemText(iCtr) = ListBox.SelectedItems(0).SubItems(iCtr).Text
            Next
        Catch ex As Exception
            ' Indexing SelectedItems(0) throws when nothing is selected; that is caught here and
            ' the delete button is turned off.
            cmdDeleteLicense.Enabled = False
            MsgBox("No computer is selected." & ControlChars.Cr & ControlChars.Cr & "Reselect a computer to delete.", vbInformation, Application.ProductName)
            Exit Sub
        End Try
        ' Dashes are removed before comparing because the list shows the key in dashed form while
        ' the stored setting has none.
        If Replace(ItemText(2), "-", "") = GetSetting(Application.ProductName, "License", "License", "") Then
            If MsgBox("Remove this computer from licensed list. Continue ?", MsgBoxStyle.DefaultButton2 Or vbYesNo Or vbInformation, Application.ProductName) = MsgBoxResult.No Then
                cmdDeleteLicense.Enabled = False
                ListBox.SelectedItems.Clear()
                Exit Sub
            End If
            'Delete the license 
            SaveSetting(Application.ProductName, "License", "License", "")
            LicenseGood = False
            frmMain.InitiateControls()
            AppStartTime = Now
        Else
            If MsgBox("Remove computer from licensed list? ?" _
                    & ControlChars.Cr & ControlChars.Cr & "Computer Name : " & ItemText(0) _
                    & ControlChars.Cr & ControlChars.Cr & "License Key : " & ItemText(2), MsgBoxStyle.DefaultButton2 Or vbYesNo Or vbInformation, Application.ProductName) = MsgBoxResult.No Then
                cmdDeleteLicense.Enabled = False
                ListBox.SelectedItems.Clear()
                Exit Sub
            End If
        End If
        ' The delete must match the undashed key as stored in eq_license, together with computer
        ' name and machine id, so only the chosen row is removed.
        ItemText(2) = Replace(ItemText(2), "-", "")
        Dim mySQLCommand As String = "DELETE FROM eq_license where computer_name = ? and machine_id = ? and license_key = ?"
        Dim conn As New OleDb.OleDbConnection
        Dim myCommand As New OleDb.OleDbDataAdapter

        conn.ConnectionString = GetConnectionString()
        ' With no connection, the jump to the end label skips the delete and the refresh.
        If conn.ConnectionString = "" Then GoTo 10
        Cursor.Current = Cursors.WaitCursor
        Try
            conn.Open()
            myCommand.DeleteCommand = conn.CreateCommand
            myCommand.DeleteCommand.CommandText = mySQLCommand
            myCommand.DeleteCommand.Parameters.AddWithValue("@computer_name", ItemText(0))
            myCommand.DeleteCommand.Parameters.AddWithValue("@machine_id", ItemText(3))
            myCommand.DeleteCommand.Parameters.AddWithValue("@license_key", ItemText(2))
            myCommand.DeleteCommand.ExecuteNonQuery()
            conn.Close()
        Catch Err As Exception
            MsgBox("Internet Connection and/or Database Error" & ControlChars.Cr & ControlChars.Cr & Err.Message, MsgBoxStyle.OkOnly, Application.ProductName)
        End Try
        ' The list is refreshed whether or not the delete succeeded, so it always reflects the
        ' server.
        GetLicenses()
        cmdDeleteLicense.Enabled = False
        Cursor.Current = Cursors.Default
10:
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ' The licence key of a machine, as registering it stores it and the start checks it.
    Friend Shared Function MachineKey(ByVal strMachineID As String) As String
        ' The product name is prefixed before hashing, so the same machine id yields a key
        ' specific to this product.
        Dim strKey As String = Application.ProductName & strMachineID

        Dim bytKey() As Byte = System.Text.Encoding.ASCII.GetBytes(strKey)
        ' Generate MD5 Cryptographic Hash of Key:
        Dim bytHash() As Byte = New MD5CryptoServiceProvider().ComputeHash(bytKey)
        Dim sb As New StringBuilder(bytHash.Length)
        ' Each of the 16 MD5 bytes becomes two uppercase hex digits, 32 characters in all.
        For i As Integer = 0 To bytHash.Length - 1
            sb.Append(bytHash(i).ToString("X2"))
        Next i
        ' The first 20 hex characters, covering the first 10 hash bytes, form the key that
        ' GetLicenses shows in four dashed groups of five.
        Return sb.ToString.Substring(0, 20)
    End Function

    Private Sub cmdAddComputer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddComputer.Click
        Dim conn As New OleDb.OleDbConnection
        conn.ConnectionString = GetConnectionString()
        ' Unlike the other handlers, this returns at once without the wait cursor when no
        ' connection is available.
        If conn.ConnectionString = "" Then Exit Sub
        Dim email As String = txtEmail.Text.Trim
        Cursor.Current = Cursors.WaitCursor

        Dim strMachineID As String = MachineId.GetMachineId 'Generate unique machine ID
        Dim MachineIDMD5 As String = MachineKey(strMachineID)
        Dim ComputerName As String = My.Computer.Name
        Dim srvccommment As String = "Not Available"
        Try
            ' GetValue returns Nothing when the value is absent, so ToString throws and the catch
            ' supplies "Not Available"; an empty value is replaced just below.
            srvccommment = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\services\LanmanServer\Parameters\", "srvcomment", Nothing).ToString
        Catch ex As Exception
            srvccommment = "Not Available"
        End Try
        If srvccommment = "" Then srvccommment = "Not Available"
        ' Single quotes are doubled because this text and the computer name are placed directly
        ' inside quoted SQL literals.
        srvccommment = Replace(srvccommment, "'", "''")
        ComputerName = Replace(ComputerName, "'", "''")
        ' The stored machine id is cut to its first 50 characters; MachineIDMD5 was computed from
        ' the full id before this.
        strMachineID = strMachineID.Substring(0, 50)
        ' Only the email is passed as a parameter; column order is email, machine id, licence key,
        ' computer name, then the server comment text.
        Dim mySQLCommand As String = "INSERT INTO eq_license VALUES (?,'" & strMachineID & "','" & MachineIDMD5 & "','" & ComputerName & "','" & srvccommment & "');"
        Try
            Dim myCommand As New OleDb.OleDbDataAdapter
            conn.Open()
            myCommand.InsertCommand = conn.CreateCommand
            myCommand.InsertCommand.CommandText = mySQLCommand
            myCommand.InsertCommand.Parameters.AddWithValue("@email", email)
            myCommand.InsertCommand.ExecuteNonQuery()
            conn.Close()
        Catch Err As Exception
            MsgBox("Internet Connection and/or Database Error" & ControlChars.Cr & ControlChars.Cr & Err.Message, MsgBoxStyle.OkOnly, Application.ProductName)
            ' On a failed insert the list is refreshed and nothing is saved locally, so the
            ' computer stays unlicensed.
            GetLicenses()
            Exit Sub
        End Try
        SaveSetting(Application.ProductName, "License", "Email", txtEmail.Text.Trim)
        ' Stores the key that GetLicenses and cmdDeleteLicense_Click compare against to recognise
        ' this computer's registration.
        SaveSetting(Application.ProductName, "License", "License", MachineIDMD5)
        LicenseGood = True
        frmMain.InitiateControls()
        Try
            ' Trial settings may never have been written; DeleteSetting throws in that case, so
            ' errors are ignored.
            DeleteSetting(Application.ProductName, "License", "TrialVersion")
            DeleteSetting(Application.ProductName, "License", "TrialLicense")
        Catch ex As Exception
            'do nothing
        End Try
        ' The False argument lets each subtree delete pass silently when the key does not exist.
        My.Computer.Registry.CurrentUser.DeleteSubKeyTree("Software\Dalnevo Software", False)
        My.Computer.Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Microsoft\Version", False)
        My.Computer.Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Google\Mapper", False)
        GetLicenses()
    End Sub

    ''' <summary>
    ''' Wired to MouseUp rather than CheckedChanged, so it runs after a mouse click on the box.
    ''' </summary>
    Private Sub chkRememberLogin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRememberLogin.MouseUp
        SaveSetting(Application.ProductName, "License", "SaveLogOn", chkRememberLogin.Checked)
        UpdateSaveCredentials()
    End Sub

    ''' <summary>
    ''' Handles leaving either text box, keeping the saved credentials in step with the latest
    ''' input.
    ''' </summary>
    Private Sub txtEmail_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.Leave, txtPassword.Leave
        UpdateSaveCredentials()
    End Sub

    Private Sub UpdateSaveCredentials()
        If chkRememberLogin.Checked = True Then
            ' The password is saved as typed, not hashed, so Load can refill it.
            SaveSetting(Application.ProductName, "License", "LogOnPassword", txtPassword.Text.Trim)
            SaveSetting(Application.ProductName, "License", "Email", txtEmail.Text.Trim)
        Else
            Try
                ' DeleteSetting throws when the setting is already missing, which the empty catch
                ' absorbs.
                DeleteSetting(Application.ProductName, "License", "LogOnPassword")
                DeleteSetting(Application.ProductName, "License", "Email")
            Catch ex As Exception
                'do nothing
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Also wired to MouseUp; the choice is saved so Load restores the same password masking.
    ''' </summary>
    Private Sub chkShowPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowPassword.MouseUp
        SaveSetting(Application.ProductName, "License", "ShowPassword", chkShowPassword.Checked)
        If chkShowPassword.Checked = True Then
            txtPassword.UseSystemPasswordChar = False
        Else
            txtPassword.UseSystemPasswordChar = True
        End If

    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        ' Opens the help file beside the executable at topic id 540.
        Help.ShowHelp(HelpParent, Application.StartupPath & "\equalizer_net.chm", HelpNavigator.TopicId, "540")
    End Sub

    Private Sub txtEmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged
        ' Saves the email on every change, whatever the remember box says; UpdateSaveCredentials
        ' removes it again on leave when remembering is off.
        SaveSetting(Application.ProductName, "License", "Email", txtEmail.Text.Trim)
    End Sub

    ''' <summary>
    ''' Purchase flow: checks the account, creates a sales record for a new email, then opens the
    ''' matching purchase page in the browser.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim conn As New OleDb.OleDbConnection
        Dim mydb As DataSet = New DataSet()
        If VetLogIn() = False Then Exit Sub
        conn.ConnectionString = GetConnectionString()
        If conn.ConnectionString = "" Then Exit Sub

        Try
            ' A test open gives a clear message on connection failure before the query is tried.
            conn.Open()
        Catch ex As Exception
            MsgBox("Unable to connect to the License Server", vbInformation, Application.ProductName)
            Exit Sub
        End Try
        conn.Close()

        ' Looks up by email alone, so a missing account can be told apart from a wrong password.
        Dim SQLString As String = "SELECT * from sales where email=?"
        Cursor.Current = Cursors.WaitCursor
        Dim mydataAdapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(SQLString, conn)
        mydataAdapter.SelectCommand.Parameters.AddWithValue("@email", txtEmail.Text.Trim)

        Try
            mydataAdapter.Fill(mydb)
        Catch Err As Exception
            MsgBox("Unknown Internet / Database Error" & ControlChars.Cr & ControlChars.Cr & Err.Message & ControlChars.Cr & ControlChars.Cr & "Check your Internet Connection.", vbCritical, Application.ProductName)
            Exit Sub
        End Try

        Try
            If mydb.Tables(0).Rows.Count = 0 Then
                ' A new email gets a sales record holding its password hash and zero licences, so
                ' the purchase page has an account to attach to.
                If InsertBlankRecord() = False Then Exit Sub
                Max_License = "0"
            Else
                ' With exactly one row, the hash of the typed password must match the stored one
                ' before the purchase continues; with more than one row neither branch runs and
                ' Max_License keeps its earlier value.
                If mydb.Tables(0).Rows.Count = 1 And Encrypt(txtPassword.Text.Trim) <> mydb.Tables(0).Rows(0).Item("password").ToString Then
                    MsgBox("Invalid Password for '" & txtEmail.Text.Trim & "'", vbInformation, Application.ProductName)
                    Exit Sub
                ElseIf mydb.Tables(0).Rows.Count = 1 And Encrypt(txtPassword.Text.Trim) = mydb.Tables(0).Rows(0).Item("password").ToString Then
                    Max_License = mydb.Tables(0).Rows(0).Item("eq_license_available").ToString
                End If
            End If
        Catch Err As Exception
            MsgBox("Database Error" & ControlChars.Cr & ControlChars.Cr & Err.Message, vbCritical, Application.ProductName)
            Exit Sub
        End Try
        'now look for valid computers
        If Max_License > 7 Then
            MsgBox("Please contact RenriRex Software for increasing licensing to more than 8 licenses.", MsgBoxStyle.OkOnly, Application.ProductName)
            Exit Sub
        End If

        ' The password goes into the query string as its MD5 hex, never as typed.
        Dim url As String = "?email=" & txtEmail.Text.Trim & " &password=" & Encrypt(txtPassword.Text.Trim)

        Dim MsgString As String = "A verified key for the Legacy RenriRex 10 Band Equalizer was found." & ControlChars.Cr & ControlChars.Cr _
            & "Which qualfies for a $20.00 upgrade for one license" & ControlChars.Cr & ControlChars.Cr _
            & "Would you like to purchase the upgrade ?"
        ' The upgrade offer applies only to an account with no licences whose older product's
        ' saved email and key pass VerifyOldKey; AndAlso asks the question only once the key has
        ' verified.
        If Convert.ToInt32(Max_License) = 0 And VerifyOldKey(GetSetting("RenriRex 10 Band Equalizer", "License", "Email", ""), GetSetting("RenriRex 10 Band Equalizer", "License", "key", "")) = True AndAlso MsgBox(MsgString, Microsoft.VisualBasic.MsgBoxStyle.Information + MsgBoxStyle.YesNo, Application.ProductName) = MsgBoxResult.Yes Then
            Try
                System.Diagnostics.Process.Start("https://www.software.example/equalizer2012/purchasekey.aspx" & url & "&upgrade=yes")
            Catch Err As Exception
                MsgBox("Unable to start default web browser." & ControlChars.Cr & ControlChars.Cr & "Please contatct RenriRex Software" & ControlChars.Cr & ControlChars.Cr & "Error Message : " & Err.Message, vbInformation, Application.ProductName)
            End Try
        Else
            Try
                ' Zero licences leads to the initial purchase page; any other count leads to the
                ' additional-pack page.
                If Convert.ToInt32(Max_License) = 0 Then
                    If MsgBox("Purchase initial license for the RenriRex 10 Band Equalizer 2012 ?", Microsoft.VisualBasic.MsgBoxStyle.Information + MsgBoxStyle.YesNo, Application.ProductName) = MsgBoxResult.Yes Then
                        System.Diagnostics.Process.Start("https://www.software.example/equalizer2012/purchasekey.aspx" & url & "&upgrade=no")
                    End If
                Else
                    If MsgBox("Purchase additional licenses for the RenriRex 10 Band Equalizer 2012 ?", Microsoft.VisualBasic.MsgBoxStyle.Information + MsgBoxStyle.YesNo, Application.ProductName) = MsgBoxResult.Yes Then
                        System.Diagnostics.Process.Start("https://www.software.example/equalizer2012/purchasekey.aspx" & url & "&upgrade=pack")
                    End If
                End If
            Catch Err As Exception
                MsgBox("Unable to start default web browser." & ControlChars.Cr & ControlChars.Cr & "Please contatct RenriRex Software for purcahse information" & ControlChars.Cr & ControlChars.Cr & "Error Message : " & Err.Message, vbInformation, Application.ProductName)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Returns False only when the insert fails; an empty connection string skips the insert and
    ''' still returns True.
    ''' </summary>
    Private Function InsertBlankRecord() As Boolean
        Dim conn As New OleDb.OleDbConnection
        conn.ConnectionString = GetConnectionString()
        If conn.ConnectionString <> "" Then

            ' The invariant culture keeps the date text in the same format whatever the user's
            ' regional settings are.
            Dim regdate As String = Now.ToString(System.Globalization.CultureInfo.InvariantCulture)
            ' The three parameters fill the first three columns in the order registration date,
            ' email, password hash; the last two columns get '0'.
            Dim mySQLCommand As String = "INSERT INTO sales VALUES (?,?,?,'0','0');"

            Dim myCommand As New OleDb.OleDbDataAdapter
            Try
                conn.Open()
                myCommand.InsertCommand = conn.CreateCommand
                myCommand.InsertCommand.CommandText = mySQLCommand
                myCommand.InsertCommand.Parameters.AddWithValue("@regdate", regdate)
                myCommand.InsertCommand.Parameters.AddWithValue("@email", txtEmail.Text.Trim)
                myCommand.InsertCommand.Parameters.AddWithValue("@password", Encrypt(txtPassword.Text.Trim))
                myCommand.InsertCommand.ExecuteNonQuery()
                conn.Close()
            Catch Err As Exception
                MsgBox("Internet Connection and/or Database Error" & ControlChars.Cr & ControlChars.Cr & Err.Message, MsgBoxStyle.OkOnly, Application.ProductName)
                Return False
            End Try
        End If
        Return True
    End Function

    Private Function VerifyOldKey(ByVal key As String, ByVal Regkey As String) As Boolean
        'key = email
        'Regkey = registry key
        On Error GoTo Err

        ' Either value empty means there is nothing to verify.
        If key = "" Or Regkey = "" Then Return False

        Dim modKeys = "po1i_uy2trew3qa-sd4fgh+j5k@l06mn7bv8cxz9"
        Dim mycount, myChar As Short
        Dim newkey As String
        modKeys = UCase(modKeys)
        ' The email is uppercased with a fixed suffix appended, so the first 20 characters always
        ' exist even for a short email.
        key = UCase(key & "lku763vgtpawprisitjdmoeie237")
        newkey = ""

        For mycount = 1 To 20
            ' InStr gives the character's 1-based position in the uppercased alphabet, or 0 when
            ' it is absent; adding 48 maps positions 1 to 9 onto digits '1' to '9' and 0 onto '0'.
            myChar = CShort(InStr(1, modKeys, key.Substring(mycount - 1, 1), CompareMethod.Binary))
            myChar = myChar + 48
            ' Codes falling between '9' and 'A' become a letter that depends on the position; for
            ' example position 12 gives 60, and at mycount 3 that becomes 68, 'D'.
            If myChar > 57 And myChar < 65 Then
                myChar = CShort(65 + mycount)
            End If
            ' Codes past 'Z' are folded back by the position, e.g. 91 at mycount 4 becomes 86,
            ' 'V'.
            If myChar > 90 Then
                myChar = CShort(90 - mycount)
            End If
            newkey = newkey & CStr(Chr(myChar))
        Next
        ' The stored key must equal the 20-character result exactly, case included.
        If Regkey <> newkey Then
            Return False
        Else
            Return True
        End If
        Exit Function
' Any runtime error during the computation is treated as a failed verification.
Err:
        Return False
    End Function

    ''' <summary>
    ''' Every password sent to or compared with the server goes through this, so the same text
    ''' always gives the same value.
    ''' </summary>
    Private Function Encrypt(ByVal str As String) As String

        ' Convert the string into a byte array:
        Dim bytKey() As Byte = System.Text.Encoding.ASCII.GetBytes(str.Trim)

        ' Generate MD5 Cryptographic Hash of Key:
        Dim bytHash() As Byte = New MD5CryptoServiceProvider().ComputeHash(bytKey)

        ' Lowercase hex of the 16 MD5 bytes gives a 32-character string, the form stored in the
        ' password column that GetLicenses compares case-sensitively.
        Dim sb As New StringBuilder(bytHash.Length)
        For i As Integer = 0 To bytHash.Length - 1
            sb.Append(bytHash(i).ToString("x2"))
        Next i
        Return sb.ToString()
    End Function

    Private Sub cmdLostPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLostPassword.Click
        Try
            System.Diagnostics.Process.Start("http://www.software.example/equalizer2012/SendResetLink.aspx")
        Catch Err As Exception
            MsgBox("Unable to start default web browser." & ControlChars.Cr & ControlChars.Cr & "Please contatct RenriRex Software" & ControlChars.Cr & ControlChars.Cr & "Error Message : " & Err.Message, vbInformation, Application.ProductName)
        End Try
    End Sub

    Private Sub frmLicenseManager_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Application.DoEvents()
        ' Signs in automatically when Load restored both an email and a password; DoEvents lets
        ' the form finish painting first.
        If txtEmail.Text <> "" And txtPassword.Text <> "" Then cmdConnect.PerformClick()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        'Encoded connection string (XOR 222)
        Dim encConString() As Integer = {}
        Dim conn As OleDb.OleDbConnection
        Dim strCon = ""
        ' Each element is XORed with 222 and turned into one ASCII character, rebuilding the
        ' connection string one character at a time.
        For i As Integer = 0 To encConString.Length - 1
            strCon &= System.Text.Encoding.ASCII.GetString(New Byte() {encConString(i) Xor 222}).ToString
        Next
        conn = New OleDb.OleDbConnection(strCon)
        Try
            ' The connection is opened and closed only as a test; the string is published to the
            ' form only after this succeeds.
            conn.Open()
            conn.Close()
            ' The only place ConnectionString gets a value; GetConnectionString reads it after
            ' IsBusy turns False.
            ConnectionString = strCon
            Exit Sub
        Catch ex As Exception
            MsgBox("Unable to connect to RenriRex Licensing Server" & ControlChars.Cr & ControlChars.Cr & ex.Message, vbCritical, Application.ProductName)
            Exit Sub
        End Try

    End Sub

End Class
