'One test a job, each through the form's own buttons and fields.
Public Class JobTests
    Inherits FormTest

    ''' <summary>
    ''' A freshly shown form should have the default escalation type selected, a two-part version
    ''' number in its title, and the current user name in upper case.
    ''' </summary>
    <Fact>
    Sub StartSelectsStandardAndShowsVersionAndUser()
        Assert.Equal("STANDARD", f.escalationTypeDropDown.Text)
        Assert.Matches("^CAT_F - Version:  \d+\.\d+", f.Text)
        Assert.Equal(Environment.UserName.ToUpper(), f.domainName.Text)
    End Sub

    <Fact>
    Sub RefreshListsWhoIsOutAndScoresTheOthers()
        ' Refresh must raise no MessageBox, and both lists are sorted before they are compared, so
        ' the order in which the form fills them does not matter.
        Assert.Empty(Click(f.refreshScoreCardButton))
        Assert.Equal({"MARY_MAJOR", "ROBERT_JONES", "TEST_DONOTUSE"}, Outage(f))
        Assert.Equal({"JANE_DOE", "JOHN_SMITH"}, Scored(f))
        ' Two refreshes from emptied pools may leave at most one extra connection, the one a pool
        ' keeps, so every click must close what it opens.
        Assert.InRange(ConnectionsLeftOpen(f.refreshScoreCardButton), 0, 1)
    End Sub

    <Fact>
    Sub ImportFillsTheFieldsFromADeltaDump()
        ' The product arrives in lower case and is expected back in upper case, and because the
        ' dump has no TAM line the TAM field is expected to fall back to NO_TAM.
        Clipboard.SetText(Dump("DeltaDumpVer=3.2", "SR=TEST-1001", "Tag=ABC1234", "Severity=2", "SRTitle=Array down", "Account=GLOBEX", "BUID=11", "Customer=1234567", "Product=vxrail e560"))
        Assert.Empty(Click(f.importDataButton))
        Assert.Equal({"TEST-1001", "ABC1234", "2", "Array down", "GLOBEX", "11", "1234567", "VXRAIL E560", "NO_TAM", "D"},
                     {f.serviceRequestTextbox.Text, f.serviceTagTextBox.Text, f.severityTextBox.Text, f.srTitleTextBox.Text, f.accountNameTextBox.Text,
                      f.buidTextbox.Text, f.customerNumberTextbox.Text, f.machineDescTextBox.Text, f.tamNameTextbox.Text, f.dumpVer})
        Assert.InRange(ConnectionsLeftOpen(f.importDataButton), 0, 1)
    End Sub

    <Fact>
    Sub ImportWarnsOfDedicatedAccountAndFrequentFlier()
        Click(f.refreshScoreCardButton)
        ' A history row for the same account dated today makes the next import for that account
        ' count as a repeat.
        Sql("INSERT INTO serviceRequestDataHistorical (name,date,serviceRequest,accountName,assigner,timeStamp) VALUES ('JOHN_SMITH',DATE_FORMAT(NOW(),'%m-%d-%Y'),'TEST-4001','ACME FEDERAL','TRIAGER',NOW())")
        ' Deleting the file first means the later read can only see text that this import wrote.
        File.Delete("tempData.txt")
        Clipboard.SetText(Dump("DeltaDumpVer=3.2", "SR=TEST-4002", "Tag=T1", "Severity=3", "SRTitle=Slow", "Account=ACME FEDERAL", "BUID=11", "Customer=42"))
        ' Every MessageBox is answered No, and the Win32Exception is swallowed because opening the
        ' written list can fail; the test only needs the file itself.
        Dim said = Boxes(Sub()
                             Try
                                 f.importDataButton.PerformClick()
                             Catch ex As ComponentModel.Win32Exception 'Mono 6.8's shell-execute never reaches xdg-open: opening the written list fails
                             End Try
                         End Sub, DialogResult.No)
        Assert.Equal("Possible match of ACME for ACME FEDERAL. Possible dedicated RM is JOHN_SMITH - FED", said(0))
        Assert.Contains(" - JOHN_SMITH - TEST-4001 - TRIAGER", said(1))
        Assert.StartsWith("Results for ACME FEDERAL", File.ReadAllText("tempData.txt"))
        ' With both boxes answered No, the SR field is expected to end up empty.
        Assert.Equal("", f.serviceRequestTextbox.Text)
    End Sub

    <Fact>
    Sub NoCaseTemplateImports()
        f.noServiceRequestDumpButton.PerformClick()
        ' After the no-dump button, the import is expected to fill every field with fixed
        ' placeholders and mark the dump version H.
        Assert.Empty(Click(f.importDataButton))
        Assert.Equal({"HAC SRT_DIRECT", "NOTAG", "No SR Title", "Account Undefined", "00", "0000000", "PRODUCT UNDEFINED", "H"},
                     {f.serviceRequestTextbox.Text, f.serviceTagTextBox.Text, f.srTitleTextBox.Text, f.accountNameTextBox.Text,
                      f.buidTextbox.Text, f.customerNumberTextbox.Text, f.machineDescTextBox.Text, f.dumpVer})
    End Sub

    <Fact>
    Sub EmailComposesTheMailAndRecordsIt()
        f.rmNameTextbox.Text = "JANE_DOE"
        f.serviceRequestTextbox.Text = "TEST-2001"
        f.accountNameTextBox.Text = "Initech"
        f.tamNameTextbox.Text = "TAM.ONE"
        f.escalationTypeDropDown.Text = "SEVERITY-1"
        ' Display writes the mail to standard output, so Console.Out is swapped for a StringWriter
        ' and restored in Finally, even if the click throws.
        Dim mail As New StringWriter(), out = Console.Out
        Console.SetOut(mail)
        Try
            Assert.Empty(Click(f.emailButton))
        Finally
            Console.SetOut(out)
        End Try
        ' SEVERITY-1 is expected as SEVERITY 1 in the subject, and the recipients line is expected
        ' to carry the TAM name with a mail domain added.
        Assert.Contains("Subject: ***SEVERITY 1*** CEM ESCALATION - SR# TEST-2001 | Initech", mail.ToString())
        Assert.Contains("5551230001@txt.att.net;TAM.ONE@corp.example;", mail.ToString())
        ' The body carries the rbc code built from manager and SR, the same shape the RBC button
        ' later parses.
        Assert.Contains("rbc::JANE_DOE|TEST-2001::rbc", mail.ToString())
        ' The recorded row holds the manager, escalation code S, weight 40 for SEVERITY-1 and the
        ' account in upper case.
        Assert.Equal("BOSS_ONE S 40 INITECH", Sql("SELECT CONCAT_WS(' ',manager,escalationType,weight,accountName) FROM serviceRequestDataHistorical WHERE serviceRequest='TEST-2001' AND name='JANE_DOE'"))
        Assert.True(CInt(f.fedListview.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "JANE_DOE").SubItems(2).Text) >= 40)
        Assert.StartsWith("Email created - TEST-2001  ", f.ToolStripStatusLabel2.Text)
    End Sub

    <Fact>
    Sub RbcRemovesTheLatestRowOfItsCode()
        ' The two rows share an SR and differ in age by minutes, so they show which one counts as
        ' latest.
        Const row As String = "INSERT INTO serviceRequestDataHistorical (name,date,serviceRequest,timeStamp,notes) VALUES ('JOHN_SMITH','01-01-2026','TEST-3001',NOW() - INTERVAL @p0 MINUTE,@p1)"
        Sql(row, 5, "older")
        Sql(row, 1, "latest")
        ' The spaces around the code check that surrounding whitespace does not stop parsing.
        f.RBCTextBox.Text = " rbc::JOHN_SMITH|TEST-3001::rbc "
        Assert.Empty(Click(f.RBCButton))
        Assert.Equal("older", Sql("SELECT GROUP_CONCAT(notes) FROM serviceRequestDataHistorical WHERE serviceRequest='TEST-3001'"))
        Assert.Equal("", f.RBCTextBox.Text)
        Assert.Contains(" JOHN_SMITH TEST-3001", f.rbcLastLabel.Text)
    End Sub

    <Fact>
    Sub ClearResetsTheFields()
        f.serviceRequestTextbox.Text = "TEST-5001"
        f.rmNameTextbox.Text = "JANE_DOE"
        f.tamNameTextbox.Text = "TAM.ONE"
        f.accountNameTextBox.Text = "Initech"
        f.clearFieldsButton.PerformClick()
        ' Clearing is expected to put each field back to its placeholder, not just blank it,
        ' except the SR field.
        Assert.Equal({"", "NO_CEM", "NO_TAM", "ACCOUNT_NAME"}, {f.serviceRequestTextbox.Text, f.rmNameTextbox.Text, f.tamNameTextbox.Text, f.accountNameTextBox.Text})
    End Sub

    <Fact>
    Sub DoubleClickPicksTheManager()
        Click(f.refreshScoreCardButton)
        f.fedListview.Items(1).Selected = True
        ' OnDoubleClick is raised through reflection because a control has no public way to fire
        ' it; each list should copy the chosen name into the field and onto the clipboard.
        DoubleClick(f.fedListview)
        Assert.Equal(f.fedListview.Items(1).Text, f.rmNameTextbox.Text)
        Assert.Equal(f.rmNameTextbox.Text, Clipboard.GetText())
        f.outageListbox.SelectedItem = "MARY_MAJOR"
        DoubleClick(f.outageListbox)
        Assert.Equal("MARY_MAJOR", f.rmNameTextbox.Text)
        Assert.Equal("MARY_MAJOR", Clipboard.GetText())
    End Sub

    <Fact>
    Sub TestNetworkUsesTheTestServer()
        f.testNetworkCheckbox.Checked = True
        Assert.Empty(Click(f.refreshScoreCardButton))
        Assert.StartsWith("server=test-server.example;", f.globalConnectionString)
        ' The test server is expected on port 3306, not the 3389 of the main connection string,
        ' and it must serve the same scored names.
        Assert.Contains(";port=3306;", f.globalConnectionString)
        Assert.Equal({"JANE_DOE", "JOHN_SMITH"}, Scored(f))
    End Sub
End Class
