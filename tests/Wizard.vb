Imports System.Data.Common
Imports System.Reflection
Imports FirebirdSql.Data.FirebirdClient
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shows Form1 as the program does, answers the message boxes it opens (under Mono each is a
''' form of its own) and records their text. Also reaches the databases that db/servers.sh set up.
''' </summary>
Friend Class Wizard
    Implements IDisposable

    Public Shared ReadOnly Run As String = If(Environment.GetEnvironmentVariable("REPLACEDB_RUN"), "/tmp/replacedb")
    Public Shared ReadOnly PgPort As String = If(Environment.GetEnvironmentVariable("REPLACEDB_PGPORT"), "5433")
    Public Shared ReadOnly SqlPort As String = If(Environment.GetEnvironmentVariable("REPLACEDB_SQLPORT"), "14330")

    Public ReadOnly Form As Form1
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The answer to a Yes/No box; an OK box is always answered OK.</summary>
    Public Answer As DialogResult = DialogResult.Yes
    Private WithEvents BoxTimer As New Timer With {.Interval = 20}

    Public Sub New()
        BoxTimer.Start()
        Form = New Form1
        Form.Show()
    End Sub

    Private Sub AnswerBoxes(sender As Object, e As EventArgs) Handles BoxTimer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Dim boxType As Type = box.GetType()
            Messages.Add(CStr(boxType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
            Dim buttons As MessageBoxButtons = boxType.GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
            box.DialogResult = If(buttons = MessageBoxButtons.YesNo, Answer, DialogResult.OK)
        Next
    End Sub

    Public ReadOnly Property Page As Integer
        Get
            Return Form.TabControl1.SelectedIndex
        End Get
    End Property

    ''' <summary>The indices of the pages that can be used.</summary>
    Public ReadOnly Property EnabledPages As Integer()
        Get
            Return Enumerable.Range(0, Form.TabControl1.TabCount).Where(Function(i) Form.TabControl1.TabPages(i).Enabled).ToArray()
        End Get
    End Property

    ''' <summary>Fills page 0 for the central database of the given kind and clicks Далее.</summary>
    Public Sub ConnectCentral(kind As Form1.TypeOfSql, Optional password As String = "replacedb")
        Form.cbServerType.SelectedIndex = kind
        Select Case kind
            Case Form1.TypeOfSql.SQLServer
                Form.txtServerName.Text = "127.0.0.1," & SqlPort
                Form.txtDataServerName.Text = "central"
            Case Form1.TypeOfSql.PostgreSQLServer
                Form.txtServerName.Text = "127.0.0.1"
                Form.txtPortPostgre.Text = PgPort
                Form.txtDataServerName.Text = "central"
            Case Form1.TypeOfSql.Firebird
                Form.txtServerName.Text = "127.0.0.1"
                Form.txtDataServerName.Text = Run & "/fb/central.fdb"
        End Select
        Form.txtUserName.Text = "replacedb"
        Form.txtUserPassword.Text = password
        Form.Button1.PerformClick()
    End Sub

    ''' <summary>Types the store and till on page 1 and clicks Далее.</summary>
    Public Sub ReadLastIds(sarea As Long, systemId As Long)
        Form.txtSarea.Text = sarea.ToString()
        Form.txtSystemID.Text = systemId.ToString()
        Form.Button3.PerformClick()
    End Sub

    ''' <summary>Goes on from page 2, fills page 3 for the till database and clicks Далее.</summary>
    Public Sub ConnectTill(firebird As Boolean)
        Form.Button5.PerformClick()
        Form.chkFBDB.Checked = firebird
        Form.txtServerDBName.Text = If(firebird, "127.0.0.1", "127.0.0.1," & SqlPort)
        Form.txtDBName.Text = If(firebird, Run & "/fb/till.fdb", "till")
        Form.txtDBUser.Text = "replacedb"
        Form.txtDBPassword.Text = "replacedb"
        Form.Button6.PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        BoxTimer.Stop()
        Form.Dispose()
    End Sub

    ''' <summary>A connection to a test database: PostgreSQL behind the central or till name
    ''' (the MS SQL Server stand-in serves the same databases), or a Firebird one.</summary>
    Public Shared Function Db(name As String, Optional firebird As Boolean = False) As DbConnection
        Dim conn As DbConnection
        If firebird Then
            conn = New FbConnection($"data source=127.0.0.1;initial catalog={Run}/fb/{name}.fdb;user id=replacedb;password=replacedb;pooling=false")
        Else
            conn = New NpgsqlConnection($"Host=127.0.0.1;Port={PgPort};Username=replacedb;Password=replacedb;Database={name};Pooling=false")
        End If
        conn.Open()
        Return conn
    End Function

    ''' <summary>Runs SQL on a test database with the values as parameters @p0, @p1, ...; returns the
    ''' first value of the result.</summary>
    Public Shared Function Sql(name As String, firebird As Boolean, text As String, ParamArray values() As Object) As Object
        Using conn = Db(name, firebird), cmd = conn.CreateCommand()
            cmd.CommandText = text
            For i = 0 To values.Length - 1
                Dim p = cmd.CreateParameter()
                p.ParameterName = "@p" & i
                p.Value = values(i)
                cmd.Parameters.Add(p)
            Next
            Dim result = cmd.ExecuteScalar()
            Return If(TypeOf result Is DBNull, Nothing, result)
        End Using
    End Function
End Class
