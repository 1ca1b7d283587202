''' <summary>The MS SQL Server paths, through the stand-in of stubs/SqlServer.</summary>
Public Class SqlServerTests
    ''' <summary>
    ''' Repeats the central and till flows with the MS SQL Server type, against the TDS server of
    ''' stubs/SqlServer on SqlPort. That server runs every statement on the same PostgreSQL
    ''' databases, so rows seeded with Wizard.Sql on PostgreSQL are what the form reads back.
    ''' </summary>
    <Fact>
    Public Sub CentralLastIds()
        CentralTests.AddIds(False, 401, 2, 600)
        Using w As New Wizard()
            w.ConnectCentral(Form1.TypeOfSql.SQLServer)
            Assert.Empty(w.Messages)
            w.ReadLastIds(401, 2)
            Assert.Empty(w.Messages)
            Assert.Equal({"600", "610", "620", "630"}, CentralTests.LastIds(w))
            Assert.Equal(ConnectionState.Closed, w.Form.mySQLConn.State)
        End Using
    End Sub

    <Fact>
    Public Sub SyslogResetCountsTheRows()
        ' There are two zero rows this time. Answer keeps its default of Yes, so the reset
        ' question is accepted at once.
        Wizard.Sql("central", False, "UPDATE SYSLOG SET UPDATENUM = 2")
        For Each updateNum In {0, 0, 3}
            Wizard.Sql("central", False, "INSERT INTO SYSLOG (UPDATENUM) VALUES (@p0)", updateNum)
        Next
        Using w As New Wizard()
            w.Form.chkDropSyslog.Checked = True
            w.ConnectCentral(Form1.TypeOfSql.SQLServer)
            Assert.Equal({5}, w.EnabledPages)
            Assert.Equal("Было обработано 2 записей таблицы SYSLOG. Остальные данные без изменений.", w.Form.lblResultSyslog.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TillUpdateWithAllClearingReadsBack()
        Using w = TillTests.ToUpdatePage(False)
            Dim f = w.Form
            Assert.Equal({4}, w.EnabledPages)
            Assert.Equal("MS SQL Server", f.chkFBDB.Text)
            f.chkDelSalesData.Checked = True
            f.chkDelPackPRC.Checked = True
            f.Button8.PerformClick()
            Assert.Empty(w.Messages)
            Assert.Equal({"900", "910", "920", "930"}, {f.lblNewSessID.Text, f.lblNewWorkDayID.Text, f.lblNewZrepNo.Text, f.lblNewIO.Text})
            ' The ids and the emptied tables are read through PostgreSQL directly, and each price
            ' table's sync number drops from 5 to 0.
            Assert.Equal({900L, 910L, 920L, 930L}, TillTests.LastPks(False))
            Assert.All(TillTests.SalesTables.Concat(TillTests.PriceTables), Sub(t) Assert.Equal(0L, TillTests.Count(False, t)))
            Assert.All(TillTests.PriceTables, Sub(t) Assert.Equal(0L, TillTests.UpdateNum(False, t)))
        End Using
    End Sub

    <Fact>
    Public Sub WrongPasswordShowsTheLoginFailure()
        Using w As New Wizard()
            w.ConnectCentral(Form1.TypeOfSql.SQLServer, "wrong")
            ' The text is expected to begin with the login error that the TDS server sends.
            Assert.StartsWith("Login failed for user 'replacedb'.", Assert.Single(w.Messages))
            Assert.Equal(0, w.Page)
        End Using
    End Sub
End Class
