Imports System.Reflection

''' <summary>The start, the settings kept between runs, the server type and the update summary.</summary>
Public Class FormTests
    ''' <summary>
    ''' Each test shows a fresh Form1 through Wizard, changes its controls directly and checks which
    ''' controls, texts and pages follow. The first test writes settings through the private
    ''' SaveUserData, found by reflection, then opens a second form to check that every one comes
    ''' back. The other tests stay within one form and depend on the order of their changes.
    ''' </summary>
    <Fact>
    Public Sub StartOpensPageZeroWithTheSavedSettings()
        ' Only the text boxes that sit directly in the three group boxes count; eleven are
        ' expected, each saved under its own name.
        Dim boxes = Function(w As Wizard) w.Form.GroupBox1.Controls.Cast(Of Control).Concat(w.Form.GroupBox2.Controls.Cast(Of Control)).Concat(w.Form.GroupBox4.Controls.Cast(Of Control)).OfType(Of TextBox)()
        Using first As New Wizard()
            Dim save = GetType(Form1).GetMethod("SaveUserData", BindingFlags.NonPublic Or BindingFlags.Instance)
            For Each box In boxes(first)
                save.Invoke(first.Form, {box.Name, "saved " & box.Name})
            Next
            ' The stored index 2 is expected to come back as Firebird.
            save.Invoke(first.Form, {"cbServerType", "2"})
            ' Checking and then unchecking makes the box change state whatever it started as, so
            ' its handlers last run with it unchecked, the state the second form is expected to
            ' show.
            first.Form.chkFBDB.Checked = True
            first.Form.chkFBDB.Checked = False
        End Using
        Using second As New Wizard()
            Assert.Equal(0, second.Page)
            Assert.Equal(11, boxes(second).Count())
            For Each box In boxes(second)
                Assert.Equal("saved " & box.Name, box.Text)
            Next
            Assert.Equal(Form1.TypeOfSql.Firebird, CType(second.Form.cbServerType.SelectedIndex, Form1.TypeOfSql))
            Assert.False(second.Form.chkFBDB.Checked)
            Assert.Equal("MS SQL Server", second.Form.chkFBDB.Text)
            Assert.False(second.Form.btnPathFBDB.Visible)
            Assert.Empty(second.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ServerTypeShowsItsOwnBoxes()
        Using w As New Wizard()
            Dim f = w.Form
            f.cbServerType.SelectedIndex = Form1.TypeOfSql.PostgreSQLServer
            ' PostgreSQL shows the port label and box with the name box at 211; Firebird shows the
            ' path button instead and widens the name box to 423.
            Assert.Equal({True, True, False, 211}, {f.Label19.Visible, f.txtPortPostgre.Visible, f.btnPathDB.Visible, f.txtDataServerName.Width})
            f.cbServerType.SelectedIndex = Form1.TypeOfSql.Firebird
            Assert.Equal({False, False, True, 423}, {f.Label19.Visible, f.txtPortPostgre.Visible, f.btnPathDB.Visible, f.txtDataServerName.Width})
            f.cbServerType.SelectedIndex = Form1.TypeOfSql.SQLServer
            Assert.Equal({False, False, False, 211}, {f.Label19.Visible, f.txtPortPostgre.Visible, f.btnPathDB.Visible, f.txtDataServerName.Width})
        End Using
    End Sub

    <Fact>
    Public Sub UpdateSummaryFollowsTheClearingBoxes()
        Const sales As String = "SALES, SALESEXT, CASHIO, WORKDAY, WORKDAYEND, SESS, SESSEND, ZREP"
        Using w As New Wizard()
            Dim f = w.Form
            Dim header = f.lblUpdMessage.Text
            Assert.DoesNotContain("удаление", header)
            f.chkDelSalesData.Checked = True
            ' With sales clearing checked, a semicolon and two lines, indented five and ten
            ' spaces, are expected to follow the header.
            Assert.Equal(header & ";" & vbCrLf & Space(5) & "- удаление данных из таблиц:" & vbCrLf & Space(10) & "- " & sales, f.lblUpdMessage.Text)
            ' The exception box stays disabled until price clearing is checked.
            Assert.False(f.chkExceptPackPRC.Enabled)
            f.chkDelPackPRC.Checked = True
            Assert.True(f.chkExceptPackPRC.Enabled)
            Assert.Contains(sales & ";" & vbCrLf & Space(10) & "- PACKPRC, SAREAOFFER, SAREAMSGSUB, SAREACASHIER, SAREACLNTGRP, " & vbCrLf & Space(12) & "SAREACLNTFORM, SAREATXTBIN, SAREAPRC", f.lblUpdMessage.Text)
            f.chkExceptPackPRC.Checked = True
            f.chkDelSalesData.Checked = False
            Assert.DoesNotContain("PACKPRC", f.lblUpdMessage.Text)
            Assert.DoesNotContain("SALESEXT", f.lblUpdMessage.Text)
            ' With PACKPRC excepted, it drops out of the list, and the price list, wrapped after
            ' SAREACLNTGRP with a twelve-space indent, ends the text.
            Assert.EndsWith(vbCrLf & Space(10) & "- SAREAOFFER, SAREAMSGSUB, SAREACASHIER, SAREACLNTGRP, " & vbCrLf & Space(12) & "SAREACLNTFORM, SAREATXTBIN, SAREAPRC", f.lblUpdMessage.Text)
            f.chkDelPackPRC.Checked = False
            Assert.Equal(header, f.lblUpdMessage.Text)
        End Using
    End Sub
End Class
