''' <summary>Pages 3 to 5: the till database on Firebird, reached from central PostgreSQL.</summary>
Public Class TillTests
    ''' <summary>
    ''' Builds a known till database, walks a wizard to the update page, then reads back through
    ''' Wizard.Sql what the update left. ToUpdatePage seeds central and fills the till before the
    ''' form is opened. The firebird flag picks either the Firebird file or the PostgreSQL till that
    ''' the MS SQL Server path reaches. SalesTables and PriceTables are the two groups that the
    ''' clearing boxes empty.
    ''' </summary>
    Friend Shared ReadOnly SalesTables As String() = {"SALESEXT", "SALES", "CASHIO", "SESSEND", "SESS", "ZREP", "WORKDAYEND", "WORKDAY", "SYSLOG"}
    Friend Shared ReadOnly PriceTables As String() = {"PACKPRC", "SAREAOFFER", "SAREAMSGSUB", "SAREACASHIER", "SAREACLNTGRP", "SAREACLNTFORM", "SAREATXTBIN", "SAREAPRC"}

    ''' <summary>One row in each table that the update may empty, PKHOLDER at 1 and the price
    ''' tables' DATASYNCDIRS rows at 5.</summary>
    Private Shared Sub FillTill(firebird As Boolean)
        ' Emptying PKHOLDER and DATASYNCDIRS as well leaves the inserts below as the only rows.
        For Each table In SalesTables.Concat(PriceTables).Concat({"PKHOLDER", "DATASYNCDIRS"})
            Wizard.Sql("till", firebird, $"DELETE FROM {table}")
        Next
        For Each table In SalesTables.Concat(PriceTables)
            ' SYSLOG has no SYSLOGID column, so its single row sets UPDATENUM instead.
            Wizard.Sql("till", firebird, $"INSERT INTO {table} ({If(table = "SYSLOG", "UPDATENUM", table & "ID")}) VALUES (@p0)", 1L)
        Next
        For Each name In CentralTests.IdTables
            ' LASTPK 1, like UPDATENUM 5 below, differs from every value the update may write, so
            ' a written value can be told from an untouched one.
            Wizard.Sql("till", firebird, "INSERT INTO PKHOLDER (TABLENAME, LASTPK) VALUES (@p0, @p1)", name, 1L)
        Next
        For Each name In PriceTables
            Wizard.Sql("till", firebird, "INSERT INTO DATASYNCDIRS (DIRNAME, UPDATENUM) VALUES (@p0, @p1)", name, 5L)
        Next
    End Sub

    Friend Shared Function Count(firebird As Boolean, table As String) As Long
        Return CLng(Wizard.Sql("till", firebird, $"SELECT COUNT(*) FROM {table}"))
    End Function

    Friend Shared Function UpdateNum(firebird As Boolean, table As String) As Long
        ' With no matching row, Sql gives Nothing and CLng turns it into 0, so 0 here means either
        ' a reset value or a deleted row.
        Return CLng(Wizard.Sql("till", firebird, "SELECT UPDATENUM FROM DATASYNCDIRS WHERE DIRNAME = @p0", table))
    End Function

    Friend Shared Function LastPks(firebird As Boolean) As Long()
        Return CentralTests.IdTables.Select(Function(n) CLng(Wizard.Sql("till", firebird, "SELECT LASTPK FROM PKHOLDER WHERE TABLENAME = @p0", n))).ToArray()
    End Function

    ''' <summary>Runs the wizard to page 4 with the ids of a store and till read from central
    ''' PostgreSQL (900, 910, 920, 930).</summary>
    Friend Shared Function ToUpdatePage(firebird As Boolean) As Wizard
        CentralTests.AddIds(False, 301, 1, 900)
        FillTill(firebird)
        Dim w As New Wizard()
        w.ConnectCentral(Form1.TypeOfSql.PostgreSQLServer)
        w.ReadLastIds(301, 1)
        w.ConnectTill(firebird)
        Return w
    End Function

    <Fact>
    Public Sub FirebirdTillGetsTheIdsAndSalesClearing()
        Using w = ToUpdatePage(True)
            Dim f = w.Form
            Assert.Equal({4}, w.EnabledPages)
            Assert.Equal({"900", "910", "920", "930"}, {f.txtLastSess.Text, f.txtLastWorkDay.Text, f.txtLastZRep.Text, f.txtLastInput.Text})
            ' The ZREP value is edited to 77 before the update, and 77, not the 920 read from
            ' central, is expected in PKHOLDER.
            f.txtLastZRep.Text = "77"
            f.chkDelSalesData.Checked = True
            f.Button8.PerformClick()
            Assert.Empty(w.Messages)
            Assert.Equal({5}, w.EnabledPages)
            Assert.Equal({"900", "910", "77", "930"}, {f.lblNewSessID.Text, f.lblNewWorkDayID.Text, f.lblNewZrepNo.Text, f.lblNewIO.Text})
            Assert.Equal({900L, 910L, 77L, 930L}, LastPks(True))
            ' Sales clearing alone empties SYSLOG too and leaves every price table's row.
            Assert.All(SalesTables, Sub(t) Assert.Equal(0L, Count(True, t)))
            Assert.All(PriceTables, Sub(t) Assert.Equal(1L, Count(True, t)))
            f.Button11.PerformClick()
            Assert.Equal({4}, w.EnabledPages)
            f.Button9.PerformClick()
            Assert.Equal({3}, w.EnabledPages)
        End Using
        ' A new form is expected to keep the till choice and path but not its password.
        Using again As New Wizard()
            Assert.True(again.Form.chkFBDB.Checked)
            Assert.Equal(Wizard.Run & "/fb/till.fdb", again.Form.txtDBName.Text)
            Assert.Equal("", again.Form.txtDBPassword.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FirebirdPriceClearingWithPackPrcExcluded()
        Using w = ToUpdatePage(True)
            w.Form.chkDelPackPRC.Checked = True
            w.Form.chkExceptPackPRC.Checked = True
            w.Form.Button8.PerformClick()
            Assert.Empty(w.Messages)
            ' PACKPRC keeps its row and sync number 5, while every other price table is emptied
            ' and set to 0.
            Assert.Equal({1L, 5L}, {Count(True, "PACKPRC"), UpdateNum(True, "PACKPRC")})
            Assert.All(PriceTables.Skip(1), Sub(t) Assert.Equal({0L, 0L}, {Count(True, t), UpdateNum(True, t)}))
            Assert.All(SalesTables, Sub(t) Assert.Equal(1L, Count(True, t)))
        End Using
    End Sub
End Class
