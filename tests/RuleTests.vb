'The rules, switches and error paths that the jobs rest on.
Public Class RuleTests
    Inherits FormTest

    <Fact>
    Sub WeightFollowsEscalationTypeAndVxRail()
        For Each type In {("STANDARD", 20), ("PROACTIVE", 10), ("SEVERITY-1", 40), ("EXECUTIVE", 50)}
            f.escalationTypeDropDown.Text = type.Item1
            ' Weight is read straight after weightCalc, with no click, so only the dropdown text
            ' decides it: 20, 10, 40 and 50 in turn.
            f.weightCalc()
            Assert.Equal(type.Item2, f.weightCount)
        Next
        ' EXECUTIVE is still selected from the last pass of the loop when this dump is imported,
        ' so the expected 70 is checked against that type.
        Clipboard.SetText(Dump("SalesForceDump=1", "SR=TEST-6001", "Severity=1", "SRTitle=Down", "Account=GLOBEX", "Customer=7"))
        Click(f.importDataButton)
        f.weightCalc()
        Assert.Equal(70, f.weightCount)
    End Sub

    <Fact>
    Sub FaultsAreNamed()
        Clipboard.SetText("SR=TEST-7001")
        ' A clipboard line without the dump's line framing is refused with one box.
        Assert.Equal({"Incorrect Text. "}, Click(f.importDataButton))
        f.rmNameTextbox.Text = "NO_CEM"
        Assert.Equal({"Resolution Manager not chosen"}, Click(f.emailButton))
        Sql("INSERT INTO serviceRequestDataHistorical (name,date,serviceRequest,timeStamp) VALUES ('JANE_DOE','01-01-2026','TEST-7002',NOW())")
        f.RBCTextBox.Text = "rbc::JANE_DOE TEST-7002::rbc"
        Assert.Equal({"Trouble reading RBC Code"}, Click(f.RBCButton))
        f.RBCTextBox.Text = "JANE_DOE|TEST-7002"
        Assert.Equal({"Trouble reading RBC Code"}, Click(f.RBCButton))
        ' Neither malformed code, with a space in place of the bar or with no rbc markers, may
        ' delete the seeded row.
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM serviceRequestDataHistorical WHERE serviceRequest='TEST-7002'"))
    End Sub

    <Fact>
    Sub DebugModeAndIgnoreCalendarChangeWhoIsOut()
        f.debugCheckBox.Checked = True
        Assert.Empty(Click(f.refreshScoreCardButton))
        ' Debug mode moves the test account out of the outage list and into the scored one.
        Assert.Equal({"MARY_MAJOR", "ROBERT_JONES"}, Outage(f))
        Assert.Equal({"JANE_DOE", "JOHN_SMITH", "TEST_DONOTUSE"}, Scored(f))
        ' A second shown form checks ignoring the calendar without the debug switch that was set
        ' on the first.
        Using g = Shown()
            Click(g.refreshScoreCardButton)
            g.ignoreOutageCalendar.Checked = True
            Assert.Empty(Click(g.refreshScoreCardButton))
            Assert.Equal({"MARY_MAJOR", "TEST_DONOTUSE"}, Outage(g))
            Assert.Equal({"JANE_DOE", "JOHN_SMITH", "ROBERT_JONES"}, Scored(g))
            Clipboard.SetText(Dump("DeltaDumpVer=3.2", "SR=TEST-8001", "Tag=T1", "Severity=3", "SRTitle=Slow", "Account=ACME FEDERAL", "BUID=11", "Customer=42"))
            ' With no history row seeded, the dedicated-account warning is the only box the import
            ' raises.
            Assert.Equal({"Possible match of ACME for ACME FEDERAL. Possible dedicated RM is JOHN_SMITH - FED"}, Click(g.importDataButton))
        End Using
    End Sub
End Class
