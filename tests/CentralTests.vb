Imports Microsoft.Win32

''' <summary>Page 0 and 1: the central database on PostgreSQL and Firebird.</summary>
Public Class CentralTests
    ''' <summary>
    ''' Seeds the central database directly through Wizard.Sql, then drives a fresh Form1 through
    ''' Wizard and compares what its pages show or keep with the seeded rows. ConnectCentral comes
    ''' before ReadLastIds in each test, since page 1 is enabled only after page 0 connects, as the
    ''' first test checks. The databases and the saved settings outlive each test, so each test uses
    ''' its own store, till and id range. IdTables sets the order in which LastIds reads its labels,
    ''' and the till tests reuse it.
    ''' </summary>
    Friend Shared ReadOnly IdTables As String() = {"SESS", "WORKDAY", "ZREP", "CASHIO"}

    ''' <summary>Ids of a store and till in the central database, each table's highest being
    ''' top + 10 * its place, beside larger ids of another store and another till.</summary>
    Friend Shared Sub AddIds(firebird As Boolean, sarea As Long, systemId As Long, top As Long)
        ' For top 500 and ZREP (i = 2), the rows are 515 and 520 for the store and till, 1520 for
        ' store sarea + 1 and 2520 for till systemId + 1. So 520 is read only if the query filters
        ' on both numbers and takes the maximum.
        For i = 0 To 3
            Dim insert = $"INSERT INTO {IdTables(i)} ({IdTables(i)}ID, SAREAID, SYSTEMID) VALUES (@p0, @p1, @p2)"
            Dim id = top + 10 * i
            Wizard.Sql("central", firebird, insert, id - 5, sarea, systemId)
            Wizard.Sql("central", firebird, insert, id, sarea, systemId)
            Wizard.Sql("central", firebird, insert, id + 1000, sarea + 1, systemId)
            Wizard.Sql("central", firebird, insert, id + 2000, sarea, systemId + 1)
        Next
    End Sub

    Friend Shared Function LastIds(w As Wizard) As String()
        Return {w.Form.lblSessID.Text, w.Form.lblWorkdayID.Text, w.Form.lblZrepNo.Text, w.Form.lblIO.Text}
    End Function

    <Fact>
    Public Sub PostgreSqlLastIdsThenBackToTheStart()
        AddIds(False, 101, 1, 500)
        Using w As New Wizard()
            w.ConnectCentral(Form1.TypeOfSql.PostgreSQLServer)
            Assert.Empty(w.Messages)
            Assert.Equal({1}, w.EnabledPages)
            w.ReadLastIds(101, 1)
            Assert.Empty(w.Messages)
            Assert.Equal({2}, w.EnabledPages)
            Assert.Equal({"500", "510", "520", "530"}, LastIds(w))
            ' The central connection is expected to be closed again once the ids are read.
            Assert.Equal(ConnectionState.Closed, w.Form.myNpgSQLConn.State)
            ' Button5 moves on to page 3; Button7, Button4 and Button2 then each step one page
            ' back, and only that page stays enabled.
            w.Form.Button5.PerformClick()
            Assert.Equal({3}, w.EnabledPages)
            w.Form.Button7.PerformClick()
            Assert.Equal({2}, w.EnabledPages)
            w.Form.Button4.PerformClick()
            Assert.Equal({1}, w.EnabledPages)
            w.Form.Button2.PerformClick()
            Assert.Equal({0}, w.EnabledPages)
            Assert.Equal(0, w.Page)
        End Using
        ' A new Form1 is expected to restore the server type, port, store and till from the first
        ' run, but leave the password box empty.
        Using again As New Wizard()
            Assert.Equal(Form1.TypeOfSql.PostgreSQLServer, CType(again.Form.cbServerType.SelectedIndex, Form1.TypeOfSql))
            Assert.Equal(Wizard.PgPort, again.Form.txtPortPostgre.Text)
            Assert.Equal({"101", "1"}, {again.Form.txtSarea.Text, again.Form.txtSystemID.Text})
            Assert.Equal("", again.Form.txtUserPassword.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FirebirdTillWithoutRowsShowsZeros()
        AddIds(True, 201, 1, 700)
        Using w As New Wizard()
            w.ConnectCentral(Form1.TypeOfSql.Firebird)
            Assert.Empty(w.Messages)
            ' Till 9 has no rows in any of the four tables, so one not-found box per table is
            ' expected, every label shows 0 and page 2 is still reached.
            w.ReadLastIds(201, 9)
            Assert.Equal(4, w.Messages.Count)
            Assert.All(w.Messages, Sub(m) Assert.Equal("Не найдены некоторые данные для ТП№ 201 и/или кассы №9", m))
            Assert.Equal({"0", "0", "0", "0"}, LastIds(w))
            Assert.Equal(2, w.Page)
        End Using
    End Sub

    <Fact>
    Public Sub WrongPasswordStaysOnPageZeroAndSavesNothing()
        Using w As New Wizard()
            w.ConnectCentral(Form1.TypeOfSql.PostgreSQLServer, "wrong")
            Assert.Contains("password authentication failed", Assert.Single(w.Messages))
            Assert.Equal(0, w.Page)
            ' The settings key is named after the running executable's file name; if it does not
            ' exist, key is Nothing, GetValue is skipped and the check still holds.
            Dim key = Registry.CurrentUser.OpenSubKey(IO.Path.GetFileName(Environment.GetCommandLineArgs()(0)))
            Assert.NotEqual("wrong", key?.GetValue("txtUserPassword"))
        End Using
    End Sub

    <Fact>
    Public Sub SyslogResetNoStaysYesCountsTheRows()
        ' Marking all earlier rows 2 leaves exactly three rows at 0 and one at 5 for this test.
        Wizard.Sql("central", False, "UPDATE SYSLOG SET UPDATENUM = 2")
        For Each updateNum In {0, 0, 0, 5}
            Wizard.Sql("central", False, "INSERT INTO SYSLOG (UPDATENUM) VALUES (@p0)", updateNum)
        Next
        Using w As New Wizard()
            w.Form.chkDropSyslog.Checked = True
            ' Answering No to the reset question leaves page 0 and all three zero rows as they
            ' were; the second ConnectCentral then answers Yes.
            w.Answer = DialogResult.No
            w.ConnectCentral(Form1.TypeOfSql.PostgreSQLServer)
            Assert.Equal(0, w.Page)
            Assert.Equal(3L, Wizard.Sql("central", False, "SELECT COUNT(*) FROM SYSLOG WHERE UPDATENUM = 0"))
            w.Answer = DialogResult.Yes
            w.ConnectCentral(Form1.TypeOfSql.PostgreSQLServer)
            Assert.StartsWith("Выбран сброс справочника SYSLOG", w.Messages.Last())
            Assert.Equal({5}, w.EnabledPages)
            Assert.Equal("Было обработано 3 записей таблицы SYSLOG. Остальные данные без изменений.", w.Form.lblResultSyslog.Text)
            Assert.Equal(0L, Wizard.Sql("central", False, "SELECT COUNT(*) FROM SYSLOG WHERE UPDATENUM = 0"))
            Assert.Equal(1L, Wizard.Sql("central", False, "SELECT COUNT(*) FROM SYSLOG WHERE UPDATENUM = 5"))
        End Using
    End Sub
End Class
