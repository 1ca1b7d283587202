' A Windows Forms wizard reads the latest session, work day, Z report and cash in/out ids for one
' store and till from a central database (SQL Server, PostgreSQL or Firebird). It then writes them
' into the PKHOLDER table of the till's own database (SQL Server or Firebird). The tabs are walked
' in order: connect to the central database (Button1), read the ids (Button3), connect to the till
' (Button6), update it (Button8), and finish on the check tab, with EnableTab leaving only the
' current tab usable. The ids read pass from the fetched-value labels into editable update boxes,
' and the connection, command and reader objects are form fields shared by the handlers.
' Connection settings other than passwords are kept per user in the registry and reloaded on
' start, and the till's sales and price tables can optionally be emptied or the central SYSLOG
' reset instead of the transfer.
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports Npgsql
Imports FirebirdSql.Data.FirebirdClient
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Central-database connection for SQL Server. myNpgSQLConn and fbSourceConn hold the same role
    ''' for PostgreSQL and Firebird, and the index of cbServerType picks which one a handler uses.
    ''' </summary>
    Public mySQLConn As SqlConnection
    Public myNpgSQLConn As NpgsqlConnection
    ''' <summary>
    ''' These command and reader fields are reused by GetSingleDataFromDB and GetDataFromCashDesk.
    ''' Each read replaces them and sets them to Nothing afterwards, because a connection without
    ''' multiple active result sets can run only one open reader at a time.
    ''' </summary>
    Public dbReader As SqlDataReader
    Public pgDbReader As NpgsqlDataReader
    Public dbCmd As SqlCommand
    Public pgDbCmd As NpgsqlCommand
    ''' <summary>
    ''' Till-database connection when chkFBDB is unchecked; fbConn plays that role when it is
    ''' checked.
    ''' </summary>
    Public mySQLCashDeskConn As SqlConnection
    Public dbCashDeskReader As SqlDataReader
    Public dbCashDeskCmd As SqlCommand
    Public fbConn As New FirebirdSql.Data.FirebirdClient.FbConnection
    Public fbCmd As FirebirdSql.Data.FirebirdClient.FbCommand
    Public fbReader As FirebirdSql.Data.FirebirdClient.FbDataReader
    ''' <summary>
    ''' Central connection for Firebird. Both Firebird connections start as unopened instances, so
    ''' Close can be called on them before the first Open.
    ''' </summary>
    Public fbSourceConn As New FirebirdSql.Data.FirebirdClient.FbConnection
    ''' <summary>
    ''' Shared by the central SQL Server connection in Button1 and the till connection in Button6.
    ''' Each use overwrites the same four keys before ConnectionString is read.
    ''' </summary>
    Public builder As New SqlConnectionStringBuilder
    Public sLblDelText As String
    ''' <summary>
    ''' Nine slots: Load fills indices 0 to 7 with price table names, and index 8 stays Nothing.
    ''' Button8 empties the named tables, CheckStatus lists them, and chkExceptPackPRC blanks index
    ''' 0 to leave PACKPRC out.
    ''' </summary>
    Public tblNamePrice(8) As String
    Public strResultSyslog As String

    ''' <summary>
    ''' Kind of id to read. The values are passed as Integer into ShowData, GetSingleDataFromDB and
    ''' GetDataFromCashDesk.
    ''' </summary>
    Public Enum TypeOfData As Integer
        LastSess = 0
        LastWorkDay = 1
        LastZRep = 2
        LastInput = 3
    End Enum

    ''' <summary>
    ''' Matches the positions of the cbServerType items, because Load inserts each item at its enum
    ''' value, so SelectedIndex can be compared with these names directly.
    ''' </summary>
    Public Enum TypeOfSql As Integer
        SQLServer = 0
        PostgreSQLServer = 1
        Firebird = 2
    End Enum

    ''' <summary>
    ''' Sets up the form, then restores saved settings from the registry into the text boxes of
    ''' GroupBox1, GroupBox2 and GroupBox4, the server type and chkFBDB. Any error shows a message,
    ''' but the first tab is enabled and focused either way.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        sLblDelText = ""
        txtUserPassword.PasswordChar = "*"
        txtDBPassword.PasswordChar = "*"
        ' Index 0 must hold PACKPRC, because chkExceptPackPRC toggles exactly this slot.
        tblNamePrice(0) = "PACKPRC"
        tblNamePrice(1) = "SAREAOFFER"
        tblNamePrice(2) = "SAREAMSGSUB"
        tblNamePrice(3) = "SAREACASHIER"
        tblNamePrice(4) = "SAREACLNTGRP"
        tblNamePrice(5) = "SAREACLNTFORM"
        tblNamePrice(6) = "SAREATXTBIN"
        tblNamePrice(7) = "SAREAPRC"
        CheckStatus()
        strResultSyslog = ""
        ' The items must exist before the loop below assigns the saved SelectedIndex. That
        ' assignment also raises cbServerType_SelectedIndexChanged, which lays out the connection
        ' fields for the saved type.
        cbServerType.Items.Insert(TypeOfSql.SQLServer, "MS SQL Server")
        cbServerType.Items.Insert(TypeOfSql.PostgreSQLServer, "PostgreSQL Server")
        cbServerType.Items.Insert(TypeOfSql.Firebird, "Firebird")

        Try

            Dim ctrl As Control
            For Each ctrl In Me.GroupBox1.Controls
                If ctrl.GetType Is GetType(TextBox) Then
                    ' A setting that was never saved comes back as Nothing, which leaves the box
                    ' empty.
                    ctrl.Text = GetUserData(ctrl.Name)
                End If
                If ctrl.GetType Is GetType(ComboBox) Then
                    Me.cbServerType.SelectedIndex = GetUserData(ctrl.Name)
                End If
            Next ctrl
            For Each ctrl In Me.GroupBox2.Controls
                If ctrl.GetType Is GetType(TextBox) Then
                    ctrl.Text = GetUserData(ctrl.Name)
                End If
            Next ctrl
            For Each ctrl In Me.GroupBox4.Controls
                If ctrl.GetType Is GetType(TextBox) Then
                    ctrl.Text = GetUserData(ctrl.Name)
                End If
            Next ctrl
            ' chkFBDB is saved as CInt of its Boolean, which is "-1" when checked and "0" when
            ' not, and these convert back to True and False here. If this changes Checked,
            ' chkFBDB_CheckedChanged runs and saves the value again, sets the browse button and
            ' sets the caption.
            chkFBDB.Checked = IIf(GetUserData(chkFBDB.Name) = 1, False, GetUserData(chkFBDB.Name))
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Finally runs even when loading settings fails, so the wizard always starts on tab 0
            ' with the server box focused.
            Me.TabControl1.TabPages(0).Enabled = True
            Me.txtServerName.Select()
        End Try
    End Sub

    ''' <summary>
    ''' Every page is disabled, then only the target page is enabled. Page indices are 0 central
    ''' connection, 1 store and till, 2 fetched values, 3 till connection, 4 update, 5 check.
    ''' </summary>
    Private Sub EnableTab(ByVal tabIndex As Integer, ByVal focusControl As Control)
        Dim i As Integer = 0
        For i = 0 To Me.TabControl1.TabCount - 1
            Me.TabControl1.TabPages(i).Enabled = False
        Next
        Me.TabControl1.SelectedTab = Me.TabControl1.TabPages(tabIndex)
        Me.TabControl1.TabPages(tabIndex).Enabled = True
        focusControl.Select()
    End Sub

    ''' <summary>
    ''' Opens the central connection for the selected server type, replacing any earlier one, then
    ''' saves the GroupBox1 settings. It moves to the store tab, or, when chkDropSyslog is checked,
    ''' runs the SYSLOG reset and jumps to the check tab. A failed Open shows its message and leaves
    ''' the wizard on tab 0 with nothing saved.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Select Case Me.cbServerType.SelectedIndex
                Case TypeOfSql.SQLServer
                    builder.Item("Data Source") = Me.txtServerName.Text
                    builder.Item("user id") = Me.txtUserName.Text
                    builder.Password = Me.txtUserPassword.Text
                    builder.Item("Initial Catalog") = Me.txtDataServerName.Text
                    Dim sConnString As String = builder.ConnectionString
                    ' The ?. operator skips Close on the first connect, when no SQL Server
                    ' connection exists yet.
                    Me.mySQLConn?.Close()
                    Me.mySQLConn = New SqlConnection(sConnString)
                    Me.mySQLConn.Open()
                Case TypeOfSql.PostgreSQLServer
                    ' txtPortPostgre is shown only for PostgreSQL and is read only in this branch.
                    Dim connString As String = _
                        String.Format( _
                            "Host={0};Port={1};Username={2};Password={3};Database={4};", _
                            Me.txtServerName.Text, _
                            Me.txtPortPostgre.Text, _
                            Me.txtUserName.Text, _
                            Me.txtUserPassword.Text, _
                            Me.txtDataServerName.Text)
                    Me.myNpgSQLConn?.Close()
                    Me.myNpgSQLConn = New NpgsqlConnection(connString)
                    Me.myNpgSQLConn.Open()
                Case TypeOfSql.Firebird
                    Dim connectionString As String = _
                        String.Format( _
                        "data source={0};initial catalog={1};user id={2};password={3};dialect=3;pooling=true;character set=UNICODE_FSS", _
                        Me.txtServerName.Text, _
                            Me.txtDataServerName.Text, _
                            Me.txtUserName.Text, _
                            Me.txtUserPassword.Text)

                    Me.fbSourceConn.Close()
                    Me.fbSourceConn = New FbConnection(connectionString)
                    Me.fbSourceConn.Open()

            End Select
            ' Every TextBox in the group is written to the registry, the password box as "" so that
            ' no password is kept. This happens only after the connection opened, because a failed
            ' Open jumps to the Catch.
            Dim ctrl As Control
            For Each ctrl In Me.GroupBox1.Controls
                If ctrl.GetType Is GetType(TextBox) Then
                    SaveUserData(ctrl.Name, If(ctrl Is Me.txtUserPassword, "", ctrl.Text))
                End If
                If ctrl.GetType Is GetType(ComboBox) Then
                    ' The server type is stored as its index, 0 to 2, and Load reads it back into
                    ' SelectedIndex.
                    SaveUserData(ctrl.Name, Me.cbServerType.SelectedIndex)
                End If
            Next ctrl
            If Me.chkDropSyslog.Checked Then
                ' Answering No runs nothing further and leaves the wizard on tab 0 with the
                ' connection open.
                If MsgBox("Выбран сброс справочника SYSLOG для устранения ошибки передачи данных. Вы желаете продолжить?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Only rows whose UPDATENUM is 0 change, to 1. The number of changed rows goes
                    ' into strResultSyslog; for example, 37 such rows give a message containing
                    ' 37.
                    Dim sSQLQuery As String = "UPDATE SYSLOG SET UPDATENUM = 1 WHERE UPDATENUM=0"
                    Dim intRowsAffected As Integer
                    Select Case Me.cbServerType.SelectedIndex
                        Case TypeOfSql.SQLServer
                            Using cmd As SqlCommand = New SqlCommand(sSQLQuery, mySQLConn)
                                intRowsAffected = cmd.ExecuteNonQuery()
                            End Using

                        Case TypeOfSql.PostgreSQLServer
                            Using cmd As NpgsqlCommand = New NpgsqlCommand(sSQLQuery, myNpgSQLConn)
                                intRowsAffected = cmd.ExecuteNonQuery()
                            End Using
                        Case TypeOfSql.Firebird
                            Using cmd As FbCommand = New FbCommand(sSQLQuery, fbSourceConn)
                                intRowsAffected = cmd.ExecuteNonQuery()
                            End Using
                    End Select
                    strResultSyslog = "Было обработано " + intRowsAffected.ToString + " записей таблицы SYSLOG. Остальные данные без изменений."
                    ' The reset path skips the store, fetched-value, till and update tabs and goes
                    ' straight to the check tab.
                    EnableTab(5, Me.Button10)
                End If
            Else
                EnableTab(1, Me.txtSarea)
            End If
            ' Set after either branch. When no reset ran in this call, this is the text from an
            ' earlier reset or the empty string set in Load.
            lblResultSyslog.Text = strResultSyslog
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Back to the connection tab. Closes the central connection of the type now selected in
    ''' cbServerType, so the next Button1 opens a fresh one.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        EnableTab(0, Me.txtServerName)
        Select Case Me.cbServerType.SelectedIndex
            Case TypeOfSql.SQLServer
                Me.mySQLConn.Close()
            Case TypeOfSql.PostgreSQLServer
                Me.myNpgSQLConn.Close()
            Case TypeOfSql.Firebird
                Me.fbSourceConn.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Reads the four latest ids for the entered store and till into the fetched-value labels,
    ''' saves the GroupBox2 boxes and closes the central connection, then shows tab 2. The labels
    ''' are reset to "__" first so that a failed read does not leave older values.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim sSarea As String = Me.txtSarea.Text
        Dim sSysId As String = Me.txtSystemID.Text
        Me.lblSessID.Text = "__"
        Me.lblWorkdayID.Text = "__"
        Me.lblZrepNo.Text = "__"
        Me.lblIO.Text = "__"
        Try
            ' ShowData returns nonzero only when a query threw. Exit Sub then also skips the
            ' EnableTab at the end, so the wizard stays on tab 1. An id that is merely missing
            ' returns 0, and the steps continue.
            If ShowData(Me.lblSessID, TypeOfData.LastSess, sSarea, sSysId) <> 0 Then
                Exit Sub
            End If
            If ShowData(Me.lblWorkdayID, TypeOfData.LastWorkDay, sSarea, sSysId) <> 0 Then
                Exit Sub
            End If
            If ShowData(Me.lblZrepNo, TypeOfData.LastZRep, sSarea, sSysId) <> 0 Then
                Exit Sub
            End If
            If ShowData(Me.lblIO, TypeOfData.LastInput, sSarea, sSysId) <> 0 Then
                Exit Sub
            End If
            Dim ctrl As Control
            For Each ctrl In Me.GroupBox2.Controls
                If ctrl.GetType Is GetType(TextBox) Then
                    SaveUserData(ctrl.Name, ctrl.Text)
                End If
            Next ctrl
            ' The central database is not used after this point; later tabs work only through the
            ' till connection.
            Select Case Me.cbServerType.SelectedIndex
                Case TypeOfSql.SQLServer
                    Me.mySQLConn.Close()
                Case TypeOfSql.PostgreSQLServer
                    Me.myNpgSQLConn.Close()
                Case TypeOfSql.Firebird
                    Me.fbSourceConn.Close()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Runs after an exception caught by the Catch above, but not after an Exit Sub inside the
        ' Try.
        EnableTab(2, Me.Button5)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        EnableTab(1, Me.txtSarea)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' Continues to the till connection tab, with focus on the Firebird choice.
        EnableTab(3, Me.chkFBDB)
    End Sub

    ''' <summary>
    ''' Writes one string value under HKEY_CURRENT_USER in a subkey named after the executable's
    ''' file name, creating the subkey if needed, so each executable name keeps its own settings.
    ''' Errors show a message and are otherwise ignored.
    ''' </summary>
    Private Sub SaveUserData(ByVal key As String, ByVal keyData As String)

        Try
            ' Получение имени приложения
            Dim commandName As String = System.IO.Path.GetFileName(System.Environment.GetCommandLineArgs()(0))

            ' Открытие ключа  
            Using myKey As RegistryKey = Registry.CurrentUser.CreateSubKey(commandName)
                ' Запись значения параметра для следующего запуска приложения.
                myKey.SetValue(key, keyData)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads back a value written by SaveUserData. When the subkey does not exist, the function
    ''' ends without a Return and gives Nothing. A missing value name also gives Nothing from
    ''' GetValue, and an error shows a message and gives the empty string.
    ''' </summary>
    Private Function GetUserData(ByVal key As String) As String
        ' При первом запуске значения будут получены  
        ' из кода, а не из реестра. 
        Try
            ' Получение имени приложения
            Dim commandName As String = System.IO.Path.GetFileName(System.Environment.GetCommandLineArgs()(0))

            ' Открытие ключа  
            Using myKey As RegistryKey = Registry.CurrentUser.OpenSubKey(commandName)
                ' Считывание значения ключа  параметров, если они были 
                ' сохранены при последнем  выполнении приложения. 
                If Not (myKey Is Nothing) Then
                    ' Загрузка ранее сохраненных значений свойств
                    Return myKey.GetValue(key)
                End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Puts one id from the central database into lbl. An empty result, which is how a MAX over no
    ''' rows comes back, shows a message and sets "0" but still returns 0. For example, a store with
    ''' no ZREP rows shows 0. Only an exception, shown as a message, returns 1, and that makes
    ''' Button3 stop.
    ''' </summary>
    Private Function ShowData(ByVal lbl As Label, ByVal myDataType As Integer, ByVal sSA As String, ByVal sSys As String) As Integer
        Try
            Dim sSysData As String = GetSingleDataFromDB(sSA, sSys, myDataType, Me.cbServerType.SelectedIndex)
            If sSysData <> "" Then
                lbl.Text = sSysData
                Return 0
            Else
                MsgBox("Не найдены некоторые данные для ТП№ " & sSA & " и/или кассы №" & sSys)
                lbl.Text = "0"
                Return 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' Same pattern for the till database, but an empty result sets "__" and returns 1. When no
    ''' PKHOLDER row matches, GetDataFromCashDesk gives Nothing, and VB string comparison treats
    ''' Nothing as equal to "", so that case also lands in the Else branch.
    ''' </summary>
    Private Function ShowCashDeskData(ByVal lbl As Label, ByVal myDataType As Integer) As Integer
        Try
            Dim sCashDeskData As String = GetDataFromCashDesk(myDataType)
            If sCashDeskData <> "" Then
                lbl.Text = sCashDeskData
                Return 0
            Else
                MsgBox("Не найдены данные ")
                lbl.Text = "__"
                Return 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' Returns the highest id of the chosen kind for the store and till in the central database, as
    ''' text. The store and till boxes must hold whole numbers for CLng. An exception goes on to
    ''' ShowData.
    ''' </summary>
    Private Function GetSingleDataFromDB(ByVal sarea As String, ByVal systemid As String, ByVal typeOfGetData As Integer, ByVal typeOfSQLDB As Integer) As String
        ' Stays empty for an unknown kind, and the function then yields "0" without running a
        ' query.
        Dim sSQLStr As String = ""
        Try
            Select Case typeOfGetData
                Case TypeOfData.LastSess
                    ' MAX gives exactly one row. With no matching rows that value is NULL, and its
                    ' text is "".
                    sSQLStr = "SELECT MAX(SESSID) FROM SESS WHERE SAREAID = @sarea AND SYSTEMID = @systemid"
                Case TypeOfData.LastWorkDay
                    sSQLStr = "SELECT MAX(WORKDAYID) FROM WORKDAY WHERE SAREAID = @sarea AND SYSTEMID = @systemid"
                Case TypeOfData.LastZRep
                    sSQLStr = "SELECT MAX(ZREPID)  FROM ZREP WHERE SAREAID = @sarea AND SYSTEMID = @systemid"
                Case TypeOfData.LastInput
                    sSQLStr = "SELECT MAX(CASHIOID) FROM CASHIO WHERE SAREAID = @sarea AND SYSTEMID = @systemid"
            End Select

            If sSQLStr <> "" Then
                Select Case typeOfSQLDB
                    Case TypeOfSql.SQLServer
                        Me.dbCmd = New SqlCommand(sSQLStr)
                        Me.dbCmd.Connection = Me.mySQLConn
                        ' CLng turns the text into a 64-bit number for the parameter, so text such
                        ' as "12a" throws before the query runs. For example, store "12" and till
                        ' "3" query SAREAID = 12 AND SYSTEMID = 3.
                        Me.dbCmd.Parameters.AddWithValue("@sarea", CLng(sarea))
                        Me.dbCmd.Parameters.AddWithValue("@systemid", CLng(systemid))
                        Me.dbReader = dbCmd.ExecuteReader(CommandBehavior.SingleResult)
                        While dbReader.Read()
                            ' The function name serves as the return variable; the one row's first
                            ' column becomes the result.
                            GetSingleDataFromDB = dbReader.GetValue(0).ToString()
                        End While
                    Case TypeOfSql.PostgreSQLServer
                        Me.pgDbCmd = New NpgsqlCommand(sSQLStr)
                        Me.pgDbCmd.Connection = Me.myNpgSQLConn
                        Me.pgDbCmd.Parameters.AddWithValue("@sarea", CLng(sarea))
                        Me.pgDbCmd.Parameters.AddWithValue("@systemid", CLng(systemid))
                        Me.pgDbReader = Me.pgDbCmd.ExecuteReader(CommandBehavior.SingleResult)
                        While Me.pgDbReader.Read
                            GetSingleDataFromDB = Me.pgDbReader.GetValue(0).ToString()
                        End While
                    Case TypeOfSql.Firebird
                        Me.fbCmd = New FbCommand(sSQLStr)
                        Me.fbCmd.Connection = Me.fbSourceConn
                        Me.fbCmd.Parameters.AddWithValue("@sarea", CLng(sarea))
                        Me.fbCmd.Parameters.AddWithValue("@systemid", CLng(systemid))
                        Me.fbReader = Me.fbCmd.ExecuteReader(CommandBehavior.SingleResult)
                        While Me.fbReader.Read
                            GetSingleDataFromDB = Me.fbReader.GetValue(0).ToString()
                        End While
                End Select
            Else
                GetSingleDataFromDB = "0"
            End If
        Finally
            ' Runs on success and on failure, because the reader must be closed before another
            ' command runs on the same connection. The ?. operator covers a failure before the
            ' reader was assigned. The branch is picked by typeOfSQLDB, so it clears the same
            ' fields the Try filled.
            Select Case typeOfSQLDB
                Case TypeOfSql.SQLServer
                    Me.dbCmd = Nothing
                    Me.dbReader?.Close()
                    Me.dbReader = Nothing
                Case TypeOfSql.PostgreSQLServer
                    Me.pgDbCmd = Nothing
                    Me.pgDbReader?.Close()
                    Me.pgDbReader = Nothing
                Case TypeOfSql.Firebird
                    Me.fbCmd = Nothing
                    Me.fbReader?.Close()
                    Me.fbReader = Nothing
            End Select
        End Try
    End Function

    ''' <summary>
    ''' Reads PKHOLDER.LASTPK from the till database, through fbConn when chkFBDB is checked and
    ''' mySQLCashDeskConn otherwise. With several matching rows the last one read wins. With none
    ''' the result is never assigned and stays Nothing. An exception goes on to ShowCashDeskData.
    ''' </summary>
    Private Function GetDataFromCashDesk(ByVal dataType As Integer) As String
        ' Each kind maps to a fixed PKHOLDER row, and these are the same table names that Button8
        ' updates.
        Dim sSQLStr As String = ""
        Select Case dataType
            Case TypeOfData.LastSess
                sSQLStr = "SELECT LASTPK FROM PKHOLDER WHERE TABLENAME = 'SESS'"
            Case TypeOfData.LastWorkDay
                sSQLStr = "SELECT LASTPK FROM PKHOLDER WHERE TABLENAME = 'WORKDAY'"
            Case TypeOfData.LastZRep
                sSQLStr = "SELECT LASTPK FROM PKHOLDER WHERE TABLENAME = 'ZREP'"
            Case TypeOfData.LastInput
                sSQLStr = "SELECT LASTPK FROM PKHOLDER WHERE TABLENAME = 'CASHIO'"
        End Select
        If sSQLStr <> "" Then
            ' Unlike the central reads, the till database type is chosen by chkFBDB, not by
            ' cbServerType.
            If Me.chkFBDB.Checked Then
                Me.fbCmd = New FbCommand(sSQLStr)
                Me.fbCmd.Connection = Me.fbConn
                Me.fbReader = Me.fbCmd.ExecuteReader
                While Me.fbReader.Read
                    GetDataFromCashDesk = Me.fbReader.GetValue(0).ToString()
                End While
                Me.fbCmd = Nothing
                Me.fbReader.Close()
                Me.fbReader = Nothing
            Else
                Me.dbCmd = New SqlCommand(sSQLStr)
                Me.dbCmd.Connection = Me.mySQLCashDeskConn
                Me.dbReader = Me.dbCmd.ExecuteReader
                While Me.dbReader.Read
                    GetDataFromCashDesk = Me.dbReader.GetValue(0).ToString()
                End While
                Me.dbCmd = Nothing
                Me.dbReader.Close()
                Me.dbReader = Nothing
            End If
        Else
            GetDataFromCashDesk = "0"
        End If
    End Function


    ''' <summary>
    ''' Back from the till connection tab to the fetched values.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        EnableTab(2, Me.Button5)
    End Sub

    ''' <summary>
    ''' Opens the till connection, Firebird through fbConn when chkFBDB is checked and SQL Server
    ''' through mySQLCashDeskConn otherwise, and moves to the update tab once it is open. It then
    ''' saves the GroupBox4 settings without the password, stores chkFBDB, and copies the four
    ''' fetched labels into the update boxes.
    ''' </summary>
    Public Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            If Me.chkFBDB.Checked Then
                Dim connFBString As String = _
                String.Format( _
                    "data source={0};
                                                            initial catalog={1};
                                                            user id={2};
                                                            password={3};
                                                            dialect=3;
                                                            pooling=True;
                                                            character set=UNICODE_FSS", _
                    Me.txtServerDBName.Text, _
                        Me.txtDBName.Text, _
                        Me.txtDBUser.Text, _
                        Me.txtDBPassword.Text)
                ' Closing first releases an earlier till connection when the user returns to this
                ' tab and connects again.
                Me.fbConn.Close()
                Me.fbConn = New FirebirdSql.Data.FirebirdClient.FbConnection(connFBString)
                Me.fbConn.Open()
                ' ConnectionState converts to Boolean by value: Closed is 0 and Open is 1, so this
                ' is True after a successful Open.
                If Me.fbConn.State Then
                    EnableTab(4, Me.txtLastSess)
                End If
            Else
                builder.Item("Data Source") = Me.txtServerDBName.Text
                builder.Item("user id") = Me.txtDBUser.Text
                builder.Password = Me.txtDBPassword.Text
                builder.Item("Initial Catalog") = Me.txtDBName.Text
                Me.mySQLCashDeskConn?.Close()
                Me.mySQLCashDeskConn = New SqlConnection(builder.ConnectionString)
                Me.mySQLCashDeskConn.Open()
                If Me.mySQLCashDeskConn.State Then
                    EnableTab(4, Me.txtLastSess)
                End If
            End If
            Dim ctrl As Control

            For Each ctrl In Me.GroupBox4.Controls
                If ctrl.GetType Is GetType(TextBox) Then
                    SaveUserData(ctrl.Name, If(ctrl Is Me.txtDBPassword, "", ctrl.Text))
                End If
            Next ctrl
            ' Stored as "-1" or "0", the form Load reads back.
            SaveUserData(chkFBDB.Name, CInt(chkFBDB.Checked))
            btnPathFBDB.Visible = chkFBDB.Checked
            ' The update boxes start from the values read on tab 2 and can be edited. Button8
            ' passes them through CLng, so they must hold whole numbers. A "__" left by a failed
            ' read throws at that box, after the updates for the boxes before it have already run.
            Me.txtLastSess.Text = Me.lblSessID.Text
            Me.txtLastWorkDay.Text = Me.lblWorkdayID.Text
            Me.txtLastZRep.Text = Me.lblZrepNo.Text
            Me.txtLastInput.Text = Me.lblIO.Text
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick the till's Firebird .fdb file. The dialog opens in the folder of the
    ''' current path, or in C:\ when the box is blank.
    ''' </summary>
    Private Sub btnPathFBDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPathFBDB.Click
        Dim dlgFB As OpenFileDialog = New OpenFileDialog
        If Trim(txtDBName.Text) <> "" Then
            dlgFB.InitialDirectory = Path.GetDirectoryName(txtDBName.Text)
        Else
            dlgFB.InitialDirectory = "C:\"
        End If
        dlgFB.Filter = "Файлы fdb (*.fdb)|*.fdb"
        If dlgFB.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtDBName.Text = dlgFB.FileName
        End If
    End Sub


    ''' <summary>
    ''' Saves the choice at once, shows the file browse button only for Firebird, and sets the
    ''' caption to the chosen server type.
    ''' </summary>
    Private Sub chkFBDB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFBDB.CheckedChanged
        SaveUserData(chkFBDB.Name, CInt(chkFBDB.Checked))
        btnPathFBDB.Visible = chkFBDB.Checked
        If chkFBDB.Checked Then
            chkFBDB.Text = "Firebird"
        Else
            chkFBDB.Text = "MS SQL Server"
        End If

    End Sub

    ''' <summary>
    ''' Back from the update tab to the till connection tab.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        EnableTab(3, Me.chkFBDB)
    End Sub

    ''' <summary>
    ''' Writes the four ids into PKHOLDER on the till database and optionally empties the sales
    ''' tables and the price tables. It then reads PKHOLDER back into the tab 5 labels and shows tab
    ''' 5. Both branches run the same statements, through fbConn for Firebird and mySQLCashDeskConn
    ''' for SQL Server.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim sSQLQuery As String
        ' A Byte is wide enough, because it only indexes tblNamePrice from 0 to 7.
        Dim ctlTblName As Byte = 0
        Try
            If Me.chkFBDB.Checked Then
                ' Statements run one by one with no transaction shown. An exception stops at that
                ' statement, after the ones before it have already run; the Catch shows the
                ' message, and tab 5 still opens.
                sSQLQuery = "UPDATE PKHOLDER " & _
                    "  SET LASTPK = @lastpk" & _
                    " WHERE TABLENAME='SESS'"
                Using cmd As FbCommand = New FbCommand(sSQLQuery, fbConn)
                    ' CLng of a non-numeric box throws here, before this statement runs.
                    cmd.Parameters.AddWithValue("@lastpk", CLng(Me.txtLastSess.Text))
                    cmd.ExecuteNonQuery()
                End Using
                sSQLQuery = "UPDATE PKHOLDER " & _
                    "  SET LASTPK = @lastpk" & _
                    " WHERE TABLENAME='WORKDAY'"
                Using cmd As FbCommand = New FbCommand(sSQLQuery, fbConn)
                    cmd.Parameters.AddWithValue("@lastpk", CLng(Me.txtLastWorkDay.Text))
                    cmd.ExecuteNonQuery()
                End Using
                sSQLQuery = "UPDATE PKHOLDER " & _
                    "  SET LASTPK = @lastpk" & _
                    " WHERE TABLENAME='ZREP'"
                Using cmd As FbCommand = New FbCommand(sSQLQuery, fbConn)
                    cmd.Parameters.AddWithValue("@lastpk", CLng(Me.txtLastZRep.Text))
                    cmd.ExecuteNonQuery()
                End Using
                sSQLQuery = "UPDATE PKHOLDER " & _
                    "  SET LASTPK = @lastpk" & _
                    " WHERE TABLENAME='CASHIO'"
                Using cmd As FbCommand = New FbCommand(sSQLQuery, fbConn)
                    cmd.Parameters.AddWithValue("@lastpk", CLng(Me.txtLastInput.Text))
                    cmd.ExecuteNonQuery()
                End Using
                ' Deletes run in the order SALESEXT before SALES, SESSEND before SESS, and
                ' WORKDAYEND before WORKDAY, and SYSLOG is emptied as well. If these tables are
                ' linked by foreign keys, changing the order can make a delete fail.
                If Me.chkDelSalesData.Checked Then
                    sSQLQuery = "DELETE FROM SALESEXT"
                    Using cmd As FbCommand = New FbCommand(sSQLQuery, fbConn)
                        cmd.ExecuteNonQuery()
                    End Using
                    sSQLQuery = "DELETE FROM SALES"
                    Using cmd As FbCommand = New FbCommand(sSQLQuery, fbConn)
                        cmd.ExecuteNonQuery()
                    End Using
                    sSQLQuery = "DELETE FROM CASHIO"
                    Using cmd As FbCommand = New FbCommand(sSQLQuery, fbConn)
                        cmd.ExecuteNonQuery()
                    End Using
                    sSQLQuery = "DELETE FROM SESSEND"
                    Using cmd As FbCommand = New FbCommand(sSQLQuery, fbConn)
                        cmd.ExecuteNonQuery()
                    End Using
                    sSQLQuery = "DELETE FROM SESS"
                    Using cmd As FbCommand = New FbCommand(sSQLQuery, fbConn)
                        cmd.ExecuteNonQuery()
                    End Using
                    sSQLQuery = "DELETE FROM ZREP"
                    Using cmd As FbCommand = New FbCommand(sSQLQuery, fbConn)
                        cmd.ExecuteNonQuery()
                    End Using
                    sSQLQuery = "DELETE FROM WORKDAYEND"
                    Using cmd As FbCommand = New FbCommand(sSQLQuery, fbConn)
                        cmd.ExecuteNonQuery()
                    End Using
                    sSQLQuery = "DELETE FROM WORKDAY"
                    Using cmd As FbCommand = New FbCommand(sSQLQuery, fbConn)
                        cmd.ExecuteNonQuery()
                    End Using
                    sSQLQuery = "DELETE FROM SYSLOG"
                    Using cmd As FbCommand = New FbCommand(sSQLQuery, fbConn)
                        cmd.ExecuteNonQuery()
                    End Using
                End If
                If Me.chkDelPackPRC.Checked Then
                    ' UBound is 8, so the loop covers indices 0 to 7, the eight names set in Load.
                    ' A slot blanked by chkExceptPackPRC is skipped, which leaves PACKPRC and its
                    ' DATASYNCDIRS row untouched.
                    For ctlTblName = 0 To UBound(tblNamePrice) - 1
                        If tblNamePrice(ctlTblName) <> "" Then
                            sSQLQuery = "DELETE FROM " + tblNamePrice(ctlTblName)
                            Using cmd As FbCommand = New FbCommand(sSQLQuery, fbConn)
                                cmd.ExecuteNonQuery()
                            End Using
                            ' The name placed in the SQL comes from the fixed tblNamePrice list.
                            ' UPDATENUM is set to 0 only for the row whose DIRNAME equals the
                            ' table just emptied.
                            sSQLQuery = "UPDATE DATASYNCDIRS SET UPDATENUM=0 WHERE DIRNAME='" + tblNamePrice(ctlTblName) + "'"
                            Using cmd As FbCommand = New FbCommand(sSQLQuery, fbConn)
                                cmd.ExecuteNonQuery()
                            End Using
                        End If
                    Next
                End If
            Else
                ' SQL Server branch: the same sequence as the Firebird branch above, run on
                ' mySQLCashDeskConn.
                sSQLQuery = "UPDATE PKHOLDER " & _
                    "  SET LASTPK = @lastpk" & _
                    " WHERE TABLENAME='SESS'"

                Using cmd As SqlCommand = New SqlCommand(sSQLQuery, mySQLCashDeskConn)
                    cmd.Parameters.AddWithValue("@lastpk", CLng(Me.txtLastSess.Text))
                    cmd.ExecuteNonQuery()
                End Using

                sSQLQuery = "UPDATE PKHOLDER " & _
                    "  SET LASTPK = @lastpk" & _
                    " WHERE TABLENAME='WORKDAY'"
                Using cmd As SqlCommand = New SqlCommand(sSQLQuery, mySQLCashDeskConn)
                    cmd.Parameters.AddWithValue("@lastpk", CLng(Me.txtLastWorkDay.Text))
                    cmd.ExecuteNonQuery()
                End Using

                sSQLQuery = "UPDATE PKHOLDER " & _
                    "  SET LASTPK = @lastpk" & _
                    " WHERE TABLENAME='ZREP'"
                Using cmd As SqlCommand = New SqlCommand(sSQLQuery, mySQLCashDeskConn)
                    cmd.Parameters.AddWithValue("@lastpk", CLng(Me.txtLastZRep.Text))
                    cmd.ExecuteNonQuery()
                End Using

                sSQLQuery = "UPDATE PKHOLDER " & _
                    "  SET LASTPK = @lastpk" & _
                    " WHERE TABLENAME='CASHIO'"
                Using cmd As SqlCommand = New SqlCommand(sSQLQuery, mySQLCashDeskConn)
                    cmd.Parameters.AddWithValue("@lastpk", CLng(Me.txtLastInput.Text))
                    cmd.ExecuteNonQuery()
                End Using
                If Me.chkDelSalesData.Checked Then
                    sSQLQuery = "DELETE FROM SALESEXT"
                    Using cmd As SqlCommand = New SqlCommand(sSQLQuery, mySQLCashDeskConn)
                        cmd.ExecuteNonQuery()
                    End Using
                    sSQLQuery = "DELETE FROM SALES"
                    Using cmd As SqlCommand = New SqlCommand(sSQLQuery, mySQLCashDeskConn)
                        cmd.ExecuteNonQuery()
                    End Using
                    sSQLQuery = "DELETE FROM CASHIO"
                    Using cmd As SqlCommand = New SqlCommand(sSQLQuery, mySQLCashDeskConn)
                        cmd.ExecuteNonQuery()
                    End Using
                    sSQLQuery = "DELETE FROM SESSEND"
                    Using cmd As SqlCommand = New SqlCommand(sSQLQuery, mySQLCashDeskConn)
                        cmd.ExecuteNonQuery()
                    End Using
                    sSQLQuery = "DELETE FROM SESS"
                    Using cmd As SqlCommand = New SqlCommand(sSQLQuery, mySQLCashDeskConn)
                        cmd.ExecuteNonQuery()
                    End Using
                    sSQLQuery = "DELETE FROM ZREP"
                    Using cmd As SqlCommand = New SqlCommand(sSQLQuery, mySQLCashDeskConn)
                        cmd.ExecuteNonQuery()
                    End Using
                    sSQLQuery = "DELETE FROM WORKDAYEND"
                    Using cmd As SqlCommand = New SqlCommand(sSQLQuery, mySQLCashDeskConn)
                        cmd.ExecuteNonQuery()
                    End Using
                    sSQLQuery = "DELETE FROM WORKDAY"
                    Using cmd As SqlCommand = New SqlCommand(sSQLQuery, mySQLCashDeskConn)
                        cmd.ExecuteNonQuery()
                    End Using
                    sSQLQuery = "DELETE FROM SYSLOG"
                    Using cmd As SqlCommand = New SqlCommand(sSQLQuery, mySQLCashDeskConn)
                        cmd.ExecuteNonQuery()
                    End Using
                End If
                If Me.chkDelPackPRC.Checked Then
                    ' Same range as the Firebird loop: indices 0 to 7, skipping a blanked slot.
                    For ctlTblName = 0 To UBound(tblNamePrice) - 1
                        If tblNamePrice(ctlTblName) <> "" Then
                            sSQLQuery = "DELETE FROM " + tblNamePrice(ctlTblName)
                            Using cmd As SqlCommand = New SqlCommand(sSQLQuery, mySQLCashDeskConn)
                                cmd.ExecuteNonQuery()
                            End Using
                            sSQLQuery = "UPDATE DATASYNCDIRS SET UPDATENUM=0 WHERE DIRNAME='" + tblNamePrice(ctlTblName) + "'"
                            Using cmd As SqlCommand = New SqlCommand(sSQLQuery, mySQLCashDeskConn)
                                cmd.ExecuteNonQuery()
                            End Using
                        End If
                    Next

                End If
            End If
            ' Reset before the read-back, so a failed read shows "__" rather than an older value.
            ' The result of ShowCashDeskData is not checked, so all four reads are tried.
            Me.lblNewSessID.Text = "__"
            Me.lblNewWorkDayID.Text = "__"
            Me.lblNewZrepNo.Text = "__"
            Me.lblNewIO.Text = "__"
            ShowCashDeskData(Me.lblNewSessID, TypeOfData.LastSess)
            ShowCashDeskData(Me.lblNewWorkDayID, TypeOfData.LastWorkDay)
            ShowCashDeskData(Me.lblNewZrepNo, TypeOfData.LastZRep)
            ShowCashDeskData(Me.lblNewIO, TypeOfData.LastInput)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Outside the Try, so the check tab opens even after an error.
        EnableTab(5, Me.Button10)
    End Sub

    ''' <summary>
    ''' Back from the check tab to the update tab.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        EnableTab(4, Me.txtLastSess)
    End Sub

    ''' <summary>
    ''' End stops the whole application at once; this is the last step of the wizard.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        End
    End Sub

    Private Sub chkDelSalesData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDelSalesData.CheckedChanged
        ' Keeps lblUpdMessage in step with the delete options.
        CheckStatus()
    End Sub
    Private Sub chkDelPackPRC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDelPackPRC.CheckedChanged
        ' chkExceptPackPRC matters only when price tables are deleted. Disabling it does not
        ' uncheck it, so tblNamePrice(0) keeps whatever state it last set.
        chkExceptPackPRC.Enabled = Me.chkDelPackPRC.Checked
        CheckStatus()
    End Sub
    Private Sub cbServerType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbServerType.SelectedIndexChanged
        ' The port box appears only for PostgreSQL. For Firebird the database box widens to 423
        ' pixels to fit a file path and its browse button appears, since Button1 passes this box
        ' as the initial catalog.
        Select Case Me.cbServerType.SelectedIndex
            Case TypeOfSql.SQLServer
                Me.Label19.Visible = False
                Me.txtPortPostgre.Visible = False
                Me.btnPathDB.Visible = False
                Me.txtDataServerName.Width = 211
            Case TypeOfSql.PostgreSQLServer
                Me.Label19.Visible = True
                Me.txtPortPostgre.Visible = True
                Me.btnPathDB.Visible = False
                Me.txtDataServerName.Width = 211
            Case TypeOfSql.Firebird
                Me.Label19.Visible = False
                Me.txtPortPostgre.Visible = False
                Me.btnPathDB.Visible = True
                Me.txtDataServerName.Width = 423

        End Select
    End Sub

    ''' <summary>
    ''' Builds the description of what Button8 will do and puts it in lblUpdMessage. It is called
    ''' from Load and whenever chkDelSalesData, chkDelPackPRC or chkExceptPackPRC changes.
    ''' </summary>
    Private Sub CheckStatus()
        ' CInt(True) is -1 in VB, so Abs gives 1. With the price flag worth 2, the sum from 0 to 3
        ' names the four combinations: 1 for sales only, 2 for prices only, 3 for both.
        Dim intDelSalesData As Integer = Math.Abs(CInt(Me.chkDelSalesData.Checked))
        Dim intDelPackPRC As Integer
        ' This local has the same name as the form field and hides it inside this method, so the
        ' field is not changed here.
        Dim sLblDelText As String = "После нажатия кнопки 'Далее' произойдёт:" + ControlChars.CrLf + _
                                        Space(5) + "- вставка данных в таблицу PKHOLDER"
        If Me.chkDelPackPRC.Checked = True Then
            intDelPackPRC = 2
        Else
            intDelPackPRC = 0

        End If
        Dim sPriceTables As String = ""
        Dim i As Integer
        ' Walks all nine slots; slot 8 is Nothing and adds nothing. A comma follows each of the
        ' first seven names, and after the fifth name a line break and 12 spaces continue the
        ' list. With every name present, the first line ends "SAREACASHIER, SAREACLNTGRP, " and
        ' the next continues "SAREACLNTFORM, SAREATXTBIN, SAREAPRC".
        For i = 1 To Me.tblNamePrice.Length
            sPriceTables += tblNamePrice(i - 1)
            If i < Me.tblNamePrice.Length - 1 Then
                sPriceTables += ", "

            End If
            If i Mod 5 = 0 Then
                sPriceTables = sPriceTables + ControlChars.CrLf + Space(12)
            End If
            ' When chkExceptPackPRC has blanked slot 0, the first pass adds only ", ". This
            ' removes it, so the list starts at SAREAOFFER.
            If Microsoft.VisualBasic.Left(sPriceTables, 2) = ", " Then
                sPriceTables = Mid(sPriceTables, 3)
            End If
        Next

        Select Case intDelSalesData + intDelPackPRC
            Case 0
                sLblDelText = sLblDelText
            Case 1
                sLblDelText = sLblDelText + _
                    ";" + ControlChars.CrLf + _
                    Space(5) + "- удаление данных из таблиц:" + ControlChars.CrLf + _
                    Space(10) + "- SALES, SALESEXT, CASHIO, WORKDAY, WORKDAYEND, SESS, SESSEND, ZREP"
            Case 2
                sLblDelText = sLblDelText + _
                        ";" + ControlChars.CrLf + Space(5) + "- удаление данных из таблиц:" + ControlChars.CrLf + _
                        Space(10) + "- " + sPriceTables

            Case 3
                sLblDelText = sLblDelText + ";" + ControlChars.CrLf + _
                        Space(5) + "- удаление данных из таблиц:" + ControlChars.CrLf + _
                            Space(10) + "- SALES, SALESEXT, CASHIO, WORKDAY, WORKDAYEND, SESS, SESSEND, ZREP;" + ControlChars.CrLf + _
                            Space(10) + "- " + sPriceTables


        End Select
        lblUpdMessage.Text = sLblDelText
    End Sub

    ''' <summary>
    ''' Same file picker as btnPathFBDB, but for a central Firebird database in txtDataServerName.
    ''' </summary>
    Private Sub btnPathDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPathDB.Click
        Dim dlgFB As OpenFileDialog = New OpenFileDialog
        If Trim(txtDataServerName.Text) <> "" Then
            dlgFB.InitialDirectory = Path.GetDirectoryName(txtDataServerName.Text)
        Else
            dlgFB.InitialDirectory = "C:\"
        End If
        dlgFB.Filter = "Файлы fdb (*.fdb)|*.fdb"
        If dlgFB.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtDataServerName.Text = dlgFB.FileName
        End If
    End Sub

    Private Sub chkExceptPackPRC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExceptPackPRC.CheckedChanged
        ' Blanking slot 0 makes Button8 skip PACKPRC and drops it from the CheckStatus list;
        ' unchecking the box restores the name.
        If Me.chkExceptPackPRC.Checked Then
            Me.tblNamePrice(0) = ""
        Else
            Me.tblNamePrice(0) = "PACKPRC"
        End If
        CheckStatus()
    End Sub

End Class
