Imports System.IO
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Net
Imports System.Security.Principal
Imports System.Xml
Imports System.Text.RegularExpressions
Imports Microsoft.Office.Interop


''' <summary>
''' Windows form that imports a pasted service-request dump into its text fields and shows a
''' scorecard of FED resolution managers. The scorecard ranks managers by today's summed weight and
''' tally and hides anyone on the outage lists. The form builds an Outlook escalation draft for the
''' chosen manager and inserts a row into serviceRequestDataHistorical. Pasting back an rbc code
''' from such an email deletes that row again.
''' </summary>
Public Class msgTypeComboBox
    ''' <summary>
    ''' Names shown in outageListbox after nameSwap substitution. The scorecard skips any manager
    ''' whose name is in this list. It is cleared in readFromFedCalendar and refilled by
    ''' refreshScoreCardButton_Click.
    ''' </summary>
    Public outageArray As New ArrayList
    Public totalOutage As Integer
    Public lobMemoryString As String = "fed"
    ''' <summary>
    ''' The email fields below are filled by rmEngagementMail and only read by buildEmail, so
    ''' rmEngagementMail must run first.
    ''' </summary>
    Public emailTo As String
    Public emailCC As String
    Public emailBCC As String
    Public emailSubject As String
    Public emailBody As String
    Public emailAccount As String
    Public tamName As String
    ''' <summary>
    ''' Set by weightCalc from the escalation type and written as the weight column by
    ''' updateHistoricalData.
    ''' </summary>
    Public weightCount As Integer
    ''' <summary>
    ''' Holds the timeStamp of the chosen manager's resolutionManagers row, or Date.MinValue after a
    ''' read error. If no row matches, it keeps its previous value.
    ''' </summary>
    Public oldTimeStamp As Date
    Public emModeSwitch As Boolean = False
    ''' <summary>
    ''' accountName values from the dedicatedAccounts table, loaded by readFromFedCalendar.
    ''' importDataButton_Click matches the pasted account name against them as whole words.
    ''' </summary>
    Public dedicatedAccountsArray As New ArrayList
    ''' <summary>
    ''' inName values from nameSwap. Membership here is what triggers the per-name outName lookup in
    ''' refreshScoreCardButton_Click.
    ''' </summary>
    Public nameSubstitutionArray As New ArrayList
    ''' <summary>
    ''' Upper-cased names of people out today, gathered from the calendar feed and dailyOutage plus
    ''' an optional test entry. refreshScoreCardButton_Click clears it and then rebuilds it.
    ''' </summary>
    Public nameArray As New ArrayList
    Public tsmManagerName As String
    Public ctlName As String
    ''' <summary>
    ''' True only for DeltaDump and LightningDump text. It gates reading Tag, BUID and Customer;
    ''' otherwise fixed placeholders are used.
    ''' </summary>
    Public dumpSwitch As Boolean = False
    ''' <summary>
    ''' Set by a SalesForceDump import and cleared by resetLevers. While true, weightCalc adds 20 to
    ''' the weight.
    ''' </summary>
    Public vxRailWeightSwitch As Boolean = False
    Public checkDomainName As String = ""
    Public mixedIpArray() As String = {"VXRAIL", "VXFLEX", "VXRACK", "VBLOCK", "VMAX", "VXMAX", "POWERMAX", "SCALEIO"}
    Public fedCCN() As String = {"16", "85", "86", "87", "88"}
    ''' <summary>
    ''' One-letter source code of the last import (D, S, L or H, or empty), stored in the crm column
    ''' of the history row.
    ''' </summary>
    Public dumpVer As String
    ''' <summary>
    ''' Written to the notes column by updateHistoricalData and reset to empty by resetLevers.
    ''' </summary>
    Public stampNotes As String = ""
    Public APIbearerToken As String = ""
    ''' <summary>
    ''' dbLocate overwrites this before every database call, so its value always follows
    ''' testNetworkCheckbox at call time.
    ''' </summary>
    Public globalConnectionString As String = "server=main-server.example;uid=DB_USER;pwd=DB_PASSWORD;database=fed_rmse;port=3389;SslMode=Required;convert zero datetime=True"
    Dim directoryPath As String = My.Application.Info.DirectoryPath
    Dim wClient As New System.Net.WebClient
    ''' <summary>
    ''' Full path of the program's executable. getUpdate replaces this file and updateTimer_Tick
    ''' launches it.
    ''' </summary>
    Dim tool As String = directoryPath + "\CAT-F.exe"

    'Function to clean strings for use
    Function sanitizeText(ByVal preCleanString) 'Sanatized String
        ' The parameter is untyped, so Replace is bound late at run time. Only an apostrophe
        ' preceded by a space is removed; a lone apostrophe stays. Example: "Disk, fail; [A]"
        ' becomes "Disk fail A".
        preCleanString = preCleanString.replace(" '", "") 'remove '
        preCleanString = preCleanString.replace("`", "") 'remove `
        preCleanString = preCleanString.replace(";", "") 'remove ;
        preCleanString = preCleanString.replace(",", "") 'remove ,
        preCleanString = preCleanString.replace("[", "") 'remove [
        preCleanString = preCleanString.replace("]", "") 'remove ]
        preCleanString = preCleanString.replace("|", "") 'remove |
        preCleanString = preCleanString.replace("--", "") 'remove --
        preCleanString = preCleanString.replace("%", "") 'remove %
        preCleanString = preCleanString.replace("&", "") 'remove &
        ' Only CR+LF pairs are removed, and trimming comes last so spaces exposed by the removals
        ' are also dropped.
        preCleanString = preCleanString.Replace(vbCrLf, "")
        preCleanString = Trim(preCleanString)
        Return preCleanString
    End Function

    'Function for data dump strings to be cleaned
    Function deltaDumpClean(ByVal preCleanString) 'Returns an argay-split at the = sign and Sanitized
        ' Splits at every "=" and keeps only the second piece. "Severity=2'" gives "2", and
        ' "Key=a=b" gives "a". Input with no "=" throws IndexOutOfRangeException.
        Dim inputArray() As String = preCleanString.Split("=")
        preCleanString = inputArray(1)
        preCleanString = preCleanString.replace("'", "") 'remove '
        preCleanString = preCleanString.replace(";", "") 'remove ;
        preCleanString = Trim(preCleanString)
        preCleanString = preCleanString.Replace(vbCrLf, "")
        Return preCleanString
    End Function

    'Function to reverse First and Last names of People separated by a "_" underscore
    Function fixFedName(ByVal preCleanString) 'Returned String like USERNAME.LAST
        ' This local array hides the form's nameArray field. "JOHN_DOE" becomes "DOE_JOHN"; parts
        ' after a second underscore are dropped, and input without an underscore throws.
        Dim nameArray As String()
        nameArray = preCleanString.split("_")
        preCleanString = nameArray(1) + "_" + nameArray(0) 'fix to rever to ADFS standards of first then last
        Return preCleanString
    End Function


    Function fixNameWithComma(ByVal preCleanString) 'Returned String like USERNAME.LAST
        Dim nameArray As String()
        ' "DOE,JOHN" becomes "JOHN_DOE". A space after the comma is kept, so "DOE, JOHN" becomes "
        ' JOHN_DOE".
        nameArray = preCleanString.split(",")
        preCleanString = nameArray(1) + "_" + nameArray(0) 'fix to rever to ADFS standards of first then last
        Return preCleanString
    End Function


    'Function to stripout text surrounded by the choosen start and end strings.
    Function stripOutText(ByVal fullTextInput, ByVal indexStartString) 'returns the SR #
        Dim strOutput As String = ""
        Dim startFindString As Integer
        Dim stripOutLength As Integer
        ' Takes the text from the first occurrence of the key up to the next CR+LF, then lets
        ' deltaDumpClean keep what follows "=". Example: "SR=12345" + vbCrLf with key "SR=" gives
        ' "12345". A missing key, or no line break after it, makes IndexOf or Substring throw.
        startFindString = fullTextInput.indexof(indexStartString)
        stripOutLength = fullTextInput.IndexOf(vbCrLf, startFindString) - startFindString
        strOutput = fullTextInput.substring(startFindString, stripOutLength)
        strOutput = deltaDumpClean(strOutput)
        strOutput = RTrim(strOutput)
        Return strOutput
    End Function

    'Function to strip out text between two highlighted strings.
    Function stripOutTextNoClean(ByVal fullTextInput, ByVal startString, ByVal endString) 'Returns the SR number from the complete paste 
        Dim startFindString As Integer
        Dim endFindString As Integer
        Dim strOutput As String
        ' Returns the text strictly between the markers, searching for the end marker only after
        ' the start marker. Example: ("a<b>x</b>", "<b>", "</b>") gives "x".
        startFindString = fullTextInput.IndexOf(startString) + startString.length
        endFindString = fullTextInput.IndexOf(endString, startFindString)
        strOutput = fullTextInput.Substring(startFindString, endFindString - startFindString)
        Return strOutput
    End Function

    'Change db location
    Sub dbLocate()
        Dim serverLocation As String = "server=main-server.example;uid=DB_USER;pwd=DB_PASSWORD;database=fed_rmse;port=3389;SslMode=Required;convert zero datetime=True"
        ' Chooses the test server when the checkbox is ticked. Because every database routine
        ' calls this first, toggling the checkbox takes effect on the next query.
        If testNetworkCheckbox.Checked Then
            serverLocation = "server=test-server.example;uid=DB_USER;pwd=DB_PASSWORD;database=fed_rmse;port=3306;SslMode=Required;convert zero datetime=True"
        End If
        globalConnectionString = serverLocation
    End Sub

    'function get OATH 2 temp key v18.2.b
    Private Shared Function getOauth2ResponseString(ByVal serviceTag) As String
        ' Downloads a token document, reads its access_token, then calls the asset-entitlements
        ' service for the given service tag with a Bearer header. Being Shared, it touches no form
        ' controls. On any error it shows the message and returns whatever serverResponse held,
        ' which is empty unless the failure came after the download.
        Dim serverResponse As String = ""
        Try
            Dim client As New WebClient()
            Dim bearerTokenString As String = client.DownloadString("https://main-server.example/bearer_token.txt")
            Dim loginToken = JObject.Parse(bearerTokenString)
            Dim tokenString As String = CStr(loginToken.SelectToken("access_token"))
            Dim calString As String = "https://api-gateway.example/PROD/sbil/eapi/v5/asset-entitlements?servicetags=" & serviceTag
            calString = Trim(calString)
            Dim bearerToken As String = "Bearer " + tokenString
            'Returns all the entitilements list for an asset tag 
            Using wb As New WebClient
                ' These ServicePointManager settings are process-wide. They are set after the
                ' token download, so they govern the entitlement call and every later request in
                ' the process.
                System.Net.ServicePointManager.Expect100Continue = False
                System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
                wb.Headers("Authorization") = bearerToken
                serverResponse = wb.DownloadString(calString)
                ' Drops the first and last character of the response, for example the outer
                ' brackets of "[{...}]", leaving "{...}". A response shorter than two characters
                ' throws and is reported by the Catch.
                serverResponse = serverResponse.Substring(1, serverResponse.Length - 2)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return serverResponse
    End Function

    'Get the update.
    Public Sub getUpdate()
        Console.WriteLine("Maybe this far?")
        ' Both branches delete the executable, download a fresh copy synchronously, and start
        ' updateTimer. Its Tick launches the new file and exits. File.Delete does not throw when
        ' the file is absent.
        If File.Exists(tool) Then

            File.Delete(tool)

            wClient.DownloadFile(New Uri("https://updates-server.example/files/CAT-F/CAT-F.exe"), directoryPath + "\CAT-F.exe")

            'Set the restart trigger
            updateTimer.Start()

        Else 'No cat tool so DL and launch
            File.Delete(tool) 'remove any failed
            wClient.DownloadFile(New Uri("https://updates-server.example/files/CAT-F/CAT-F.exe"), directoryPath + "\CAT-F.exe")
            updateTimer.Start()
        End If
    End Sub

    'Set All things back to 0
    Public Sub resetLevers()
        ' Called at the start of each import so flags and notes from the previous request do not
        ' carry over.
        vxRailWeightSwitch = False
        ccnTextBox.Text = "00"
        stampNotes = ""
    End Sub

    ''' <summary>
    ''' findAN is ByRef but only read. Lists the account's history rows from the last 30 days. The
    ''' text date column is parsed with '%m-%d-%Y', matching the MM-dd-yyyy format
    ''' updateHistoricalData writes.
    ''' </summary>
    Public Sub checkAccountPreviousHistory(ByRef findAN As String)
        Dim accountString As String = findAN
        Try
            dbLocate()
            Using connection As New MySqlConnection(globalConnectionString)
                Dim rmPull As String = ""
                Dim srPull As String = ""
                Dim assignerPull As String = ""
                Dim dateStamp As String = ""
                ' The prompt plus its two line breaks is 83 characters. Each row appended below
                ' adds at least 11 more, so the length test after the loop is true only when at
                ' least one row was found.
                Dim msg As String = "Do you wish to continue? Choosing NO will open Notepad with the populated list." & vbCrLf & vbCrLf
                Dim title As String = "Frequent Flier detected - " + accountString
                connection.Open()
                Dim query As String = "SELECT name,serviceRequest,assigner,timeStamp from serviceRequestDataHistorical WHERE (STR_TO_DATE(date,'%m-%d-%Y') >= CURDATE() - INTERVAL 30 DAY) AND accountName=@accountName"
                Dim sqlComm As New MySqlCommand(query, connection)
                sqlComm.Parameters.AddWithValue("@accountName", accountString)
                Dim sqlDataReader As MySqlDataReader = sqlComm.ExecuteReader()
                While sqlDataReader.Read
                    rmPull = sqlDataReader.GetString("name")
                    srPull = sqlDataReader.GetString("serviceRequest")
                    assignerPull = sqlDataReader.GetString("assigner")
                    ' The DateTime is converted to a String here using the current culture's
                    ' format.
                    dateStamp = sqlDataReader.GetDateTime("timeStamp")
                    msg = msg & dateStamp & " - " & rmPull & " - " & srPull & " - " & assignerPull & vbCrLf
                End While
                If msg.Length > 90 Then
                    ' Answering Yes only closes the dialog. Answering No writes the list to
                    ' tempData.txt, clears the form and opens the file.
                    Dim result As DialogResult = MessageBox.Show(msg, title, MessageBoxButtons.YesNo)
                    If result = DialogResult.No Then
                        ' The relative file name resolves against the process's current directory,
                        ' and Process.Start opens it with the associated application.
                        Dim dataOut As New StreamWriter("tempData.txt")
                        msg = "Results for " + accountString + vbCrLf + vbCrLf + msg
                        dataOut.Write(msg)
                        dataOut.Close()
                        ' Clearing the fields discards the values the import just filled in,
                        ' because this check is the last step of importDataButton_Click.
                        clearFieldsButton.PerformClick()
                        Process.Start("tempData.txt")
                    End If
                End If
                ' Only MySqlException is caught here; file or process errors from the No branch
                ' propagate to the caller.
                sqlDataReader.Close()
            End Using
        Catch ex As MySqlException
            MsgBox(ex.Message)
        End Try
    End Sub

    'Email Generation Sub
    Public Sub rmEngagementMail()
        ' These defaults survive when no resolutionManagers row matches the chosen name or the
        ' read fails.
        Dim weightPull As String = "0"
        Dim tallyPull As String = "0"
        Dim managerPull As String = "NO_MANAGER" 'defaulted
        Dim phonePull As String = "0"
        'Update weight
        weightCalc()


        'Check for good RM and TAM. If not, Alert
        If rmNameTextbox.Text = "NO_CEM" Then ' Check for no RM and MSGbox if none
            MsgBox("Resolution Manager not chosen")
        Else 'Move along and generate messageq
            Try
                dbLocate()
                Dim connection As New MySqlConnection(globalConnectionString)
                connection.Open()
                Dim workingName As String = rmNameTextbox.Text
                Dim query As String = "SELECT * from resolutionManagers WHERE name=@name"
                Dim sqlComm As New MySqlCommand(query, connection)
                sqlComm.Parameters.AddWithValue("@name", workingName)
                Dim sqlDataReader As MySqlDataReader = sqlComm.ExecuteReader()
                ' If several rows share the name, the values from the last row read win.
                While sqlDataReader.Read
                    'populate tally
                    tallyPull = sqlDataReader.GetString("tally")
                    'populate weight
                    weightPull = sqlDataReader.GetString("weight")
                    oldTimeStamp = sqlDataReader.GetDateTime("timeStamp")
                    'get Reporting Manager
                    managerPull = sqlDataReader.GetString("manager")
                    'get cell phone text address 
                    phonePull = sqlDataReader.GetString("phoneNumber")
                End While
                sqlDataReader.Close()
                connection.Close()
            Catch ex As MySqlException
                oldTimeStamp = Date.MinValue 'Force a default date stamp for old time if error is encountered
                If suppressErrorsCheckBox.Checked = False Then
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Problem reading resolutionManagers")
                End If
            End Try
            Dim oldTimeFormatted As String = Date.Parse(oldTimeStamp).ToString("yyyy-MM-dd HH:mm:ss")
            ' Produces "NAME|SR" and embeds it in the body between rbc:: and ::rbc.
            ' RBCButton_Click later parses it back to delete this assignment's history row.
            Dim crmStampString As String = (rmNameTextbox.Text) & "|" & serviceRequestTextbox.Text
            ' The recipient is the manager name with the corporate mail domain appended.
            emailTo = (rmNameTextbox.Text) & "@corp.example"
            emailCC = "manager.one@corp.example; manager.two@corp.example; triage.team@corp.example; triage.team@federal.corp.example; manager.three@corp.example; manager.four@corp.example;"
            emailBCC = ""
            ' phonePull stays "0" when no row was read, so a text-message address is added only
            ' for a manager with a stored number.
            If phonePull <> "0" Then
                emailCC = emailCC & ";" & phonePull & "@txt.att.net"
            End If
            ' The TAM is copied unless the field still holds the NO_TAM placeholder that imports
            ' and clears set.
            If tamNameTextbox.Text.Contains("NO_TAM") = False Then
                emailCC = emailCC & ";" & tamNameTextbox.Text & "@corp.example;"
            End If
            ' This subject covers STANDARD and any other type. The three checks below replace it
            ' for PROACTIVE, SEVERITY-1 and EXECUTIVE.
            emailSubject = "CEM ESCALATION - SR# " & serviceRequestTextbox.Text & " | " & accountNameTextBox.Text
            If (escalationTypeDropDown.Text) = ("PROACTIVE") Then
                emailSubject = "PROACTIVE CEM ENGAGEMENT- SR# " & serviceRequestTextbox.Text & " | " & accountNameTextBox.Text
            End If
            If (escalationTypeDropDown.Text) = ("SEVERITY-1") Then
                emailSubject = "***SEVERITY 1*** CEM ESCALATION - SR# " & serviceRequestTextbox.Text & " | " & accountNameTextBox.Text
            End If
            If (escalationTypeDropDown.Text) = ("EXECUTIVE") Then
                emailSubject = "***EXECUTIVE ESCALATION*** CEM ESCALATION - SR# " & serviceRequestTextbox.Text & " | " & accountNameTextBox.Text
            End If
            emailAccount = accountNameTextBox.Text
            emailBody = "Please Do Not reply To this email " & vbCrLf & "The following Service Request has been escalated to a Customer Escalation Manager" & vbCrLf & vbCrLf & "Account Name: " & emailAccount & " " & vbCrLf & "SR#: " & serviceRequestTextbox.Text & vbCrLf & "Assigned CEM: " & rmNameTextbox.Text & vbCrLf & "Severity: " & severityTextBox.Text & vbCrLf & "SR Title: " + srTitleTextBox.Text + vbCrLf + vbCrLf & "Thank you," + vbCrLf + vbCrLf & "FED.HAC Triage Team" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "rbc::" + crmStampString + "::rbc"
            ' Run update to Historical Data
            updateHistoricalData(managerPull)
            refreshScoreCardButton.PerformClick()
        End If
    End Sub

    'Function to update W106.serviceRequestDataHistorical
    Public Sub updateHistoricalData(ByVal reportingManager As String)
        ' Maps the escalation type to the escalationType letter. Text matching none of the four
        ' values leaves it empty.
        Dim escTypeLetter As String = ""
        If escalationTypeDropDown.Text = ("PROACTIVE") Then
            escTypeLetter = "P"
        End If
        If escalationTypeDropDown.Text = ("STANDARD") Then
            escTypeLetter = "N"
        End If
        If escalationTypeDropDown.Text = ("SEVERITY-1") Then
            escTypeLetter = "S"
        End If
        If escalationTypeDropDown.Text = ("EXECUTIVE") Then
            escTypeLetter = "E"
        End If
        Try
            dbLocate()
            Dim connection As New MySqlConnection(globalConnectionString)
            connection.Open()
            ' The date column gets local MM-dd-yyyy text, while timeStamp is set by the server's
            ' NOW(). The scorecard's CURDATE filter and the RBC delete ordering both rely on that
            ' timeStamp.
            Dim timeDate As DateTime = DateTime.Now
            Dim workingName As String = rmNameTextbox.Text
            Dim managerName As String = reportingManager
            Dim dateString As String = timeDate.ToString("MM-dd-yyyy")
            Dim crmString As String = dumpVer
            Dim serviceRequestNumber As String = serviceRequestTextbox.Text
            ' weightCount must already have been set by weightCalc, which rmEngagementMail calls
            ' before reaching this method.
            Dim weightNum As Integer = weightCount
            Dim accountString As String = (accountNameTextBox.Text).ToUpper
            Dim domainUserName As String = (domainName.Text).ToUpper
            Dim backupNotes As String = stampNotes
            Dim srTitleString As String = sanitizeText(srTitleTextBox.Text)
            Dim machineDescString As String = (machineDescTextBox.Text)
            Dim changeQuery As String = "INSERT INTO serviceRequestDataHistorical (name,manager,date,crm,escalationType,serviceRequest,weight,accountName,assigner,timeStamp,notes)  VALUES  (@name,@manager,@date,@crm,@escalationType,@serviceRequest,@weight,@accountName,@assigner, NOW(),@notes)"
            Dim sqlCommand As New MySqlCommand(changeQuery, connection)
            sqlCommand.Parameters.AddWithValue("@name", workingName)
            sqlCommand.Parameters.AddWithValue("@manager", managerName)
            sqlCommand.Parameters.AddWithValue("@date", dateString)
            ' If() replaces Nothing with an empty string, so the column never receives a null from
            ' an unset dumpVer.
            sqlCommand.Parameters.AddWithValue("@crm", If(crmString, ""))
            sqlCommand.Parameters.AddWithValue("@escalationType", escTypeLetter)
            sqlCommand.Parameters.AddWithValue("@serviceRequest", serviceRequestNumber)
            sqlCommand.Parameters.AddWithValue("@weight", CStr(weightNum))
            sqlCommand.Parameters.AddWithValue("@accountName", accountString)
            sqlCommand.Parameters.AddWithValue("@assigner", domainUserName)
            sqlCommand.Parameters.AddWithValue("@notes", If(backupNotes, ""))
            sqlCommand.ExecuteNonQuery()
            connection.Close()
        Catch ex As MySqlException
            If suppressErrorsCheckBox.Checked = False Then
                MessageBox.Show(ex.Message, "Problem updating historical data")
            End If
        End Try
    End Sub

    'Create the email
    Public Sub buildEmail()
        ' Requires Outlook to be available through COM. The draft is only displayed for the user
        ' to review and send; this method does not send it.
        Dim objOutlook As New Outlook.Application
        Dim objEmail As Outlook.MailItem
        Try

            'add routine using objects to populate email send.
            objEmail = objOutlook.CreateItem(Outlook.OlItemType.olMailItem)
            Dim objRecips As Outlook.Recipients = objEmail.Recipients
            objRecips.Add(emailTo)
            objEmail.CC = emailCC
            objEmail.BCC = emailBCC
            objEmail.Subject = emailSubject
            objEmail.Body = emailBody
            objEmail.BodyFormat = Outlook.OlBodyFormat.olFormatHTML
            objEmail.Display()
        Catch ex As Exception
            MessageBox.Show("Mail could Not be sent")
        Finally
            ' Dropping both references lets the COM objects be released once the draft is on
            ' screen.
            objEmail = Nothing
            objOutlook = Nothing
        End Try
    End Sub
    'Change the status label
    Public Sub changeStatus()
        Dim timeDate As DateTime = DateTime.Now
        ' The formatted time is parsed back into a Date, so the concatenation below converts that
        ' Date with the current culture's default format.
        timeDate = DateTime.Parse(timeDate).ToString("HH:mm:ss tt")
        ToolStripStatusLabel2.Text = "Email created - " + serviceRequestTextbox.Text + "  " + rmNameTextbox.Text + " " + tamNameTextbox.Text + " " + timeDate

        ' Resetting the manager and type forces a new choice before the next email.
        rmNameTextbox.Text = "NO_CEM"
        escalationTypeDropDown.Text = "STANDARD"
    End Sub

    ''' <summary>
    ''' Example: SEVERITY-1 gives 40, and a SalesForceDump import adds 20 for 60. An unrecognised
    ''' type starts at 0.
    ''' </summary>
    Public Sub weightCalc()
        weightCount = 0
        If escalationTypeDropDown.Text = ("STANDARD") Then
            weightCount = 20
        End If
        If escalationTypeDropDown.Text = ("SEVERITY-1") Then
            weightCount = 40
        End If
        If escalationTypeDropDown.Text = ("PROACTIVE") Then
            weightCount = 10
        End If
        If escalationTypeDropDown.Text = ("EXECUTIVE") Then
            weightCount = 50
        End If
        If vxRailWeightSwitch = True Then
            weightCount = weightCount + 20
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    'Read Daily Outage
    Public Sub readDailyOutage()
        ' The day name comes from the current culture, for example "Monday", and is matched with
        ' LIKE anywhere inside the days column.
        Dim thisDay As DateTime = DateTime.Now
        Dim thisDayName As String = thisDay.ToString("dddd")
        Try
            dbLocate()
            Dim query = "SELECT name FROM dailyOutage WHERE days LIKE CONCAT('%', @dayName, '%')"
            Dim connection As New MySqlConnection(globalConnectionString)
            connection.Open()
            Dim sqlComm As New MySqlCommand(query, connection)
            sqlComm.Parameters.AddWithValue("@dayName", thisDayName)
            Dim sqlDataReader As MySqlDataReader = sqlComm.ExecuteReader()
            Dim outageName As String
            While sqlDataReader.Read
                outageName = sqlDataReader.GetString("name")
                outageName = outageName.ToUpper
                ' Names are appended without a duplicate check, unlike the calendar names, so a
                ' person listed in both sources appears twice.
                nameArray.Add(outageName)
            End While
            sqlDataReader.Close()
            connection.Close()
        Catch ex As Exception
            If suppressErrorsCheckBox.Checked = False Then
                MessageBox.Show(ex.Message, "Could not read Daily Outage Calendar")
            End If
        End Try
    End Sub

    'Read the fed outage calendar Website
    Public Sub readFromFedCalendar()
        ' Loads dedicated accounts and nameSwap inNames, then reads the outage calendar feed.
        ' Nothing here clears the two arrays; refreshScoreCardButton_Click clears them before
        ' calling, so calling this elsewhere would add duplicates.
        Dim calendarClient As WebClient
        Dim adUser As String
        Dim adPassword As String
        Dim adDomain As String
        Dim feedString As String
        System.Net.ServicePointManager.Expect100Continue = False
        dbLocate()

        Try                 'Populate the DedicatedAccount Array
            Dim myConnect As New MySqlConnection(globalConnectionString)
            myConnect.Open()
            Dim query As String = "SELECT * from dedicatedAccounts"
            Dim sqlComm As New MySqlCommand(query, myConnect)
            Dim sqlDataReader As MySqlDataReader = sqlComm.ExecuteReader()
            Dim holderStringAccount As String
            While sqlDataReader.Read
                holderStringAccount = sqlDataReader.GetString("accountName")
                dedicatedAccountsArray.Add(holderStringAccount)
            End While
            sqlDataReader.Close()
            myConnect.Close()
        Catch ex As MySqlException
            If suppressErrorsCheckBox.Checked = False Then
                MessageBox.Show(ex.Message, "Reading dedicatedAccounts")
            End If
        End Try

        Try          'Populate the nameSubstitutionArray
            Dim myConnect As New MySqlConnection(globalConnectionString)
            myConnect.Open()
            Dim query As String = "SELECT * from nameSwap"
            Dim sqlComm As New MySqlCommand(query, myConnect)
            Dim sqlDataReader As MySqlDataReader = sqlComm.ExecuteReader()
            Dim holderStringForInName As String
            'Populate the nameArray with the RMSe Database
            While sqlDataReader.Read
                holderStringForInName = sqlDataReader.GetString("inName")
                nameSubstitutionArray.Add(holderStringForInName)
            End While
            sqlDataReader.Close()
            myConnect.Close()
        Catch ex As MySqlException
            If suppressErrorsCheckBox.Checked = False Then
                MessageBox.Show(ex.Message, "Problem reading nameSwap")
            End If
        End Try


        'Outage Calendar program
        outageListbox.Items.Clear()
        outageArray.Clear()
        ' The lists are already cleared at this point, so ignoring the calendar leaves only the
        ' daily-outage names.
        If ignoreOutageCalendar.Checked Then Exit Sub
        'Define fed outage variables.
        calendarClient = New WebClient()
        adUser = domainName.Text
        adPassword = domainPassword.Text
        adDomain = "AMERICAS"
        ' Signs in to the feed with the user name and password typed on the form and a fixed
        ' domain.
        calendarClient.Credentials = New NetworkCredential(adUser, adPassword, adDomain)
        System.Net.ServicePointManager.Expect100Continue = False


        Try

            Dim feedUrl As String = "https://intranet.example/sites/outages/_layouts/15/listfeed.aspx?List=LIST_ID_PLACEHOLDER#48"
            feedString = calendarClient.DownloadString(feedUrl)
            ' Removes CDATA markers, line breaks, the account prefix and the team suffix so item
            ' contents load as XML with the owner name inline.
            feedString = feedString.Replace("<![CDATA[", "")
            feedString = feedString.Replace("]]>", "")
            feedString = feedString.Replace("<br>", "")
            feedString = feedString.Replace("i:0#.w|americas\", "")
            feedString = feedString.Replace(" - Torritix Team", "")
            Dim nowTime As DateTime = DateTime.Now
            nowTime = DateTime.Parse(nowTime).ToString("MM/dd/yyyy HH:mm:ss tt")


            ' Drops everything before "<rss". If the marker is absent, IndexOf returns -1 and
            ' Substring throws; the outer Catch reports it and no calendar names are added.
            feedString = feedString.Substring(feedString.IndexOf("<rss")) 'Chop the HTML off the Front of the Web Serverc scrape.

            Dim xml As New XmlDocument()
            ' With no resolver, external DTDs and entities are not fetched while loading.
            xml.XmlResolver = Nothing
            xml.LoadXml(feedString)
            Dim fedItems As XmlNodeList = xml.GetElementsByTagName("item")
            For Counter As Integer = 0 To (fedItems.Count - 1)
                Dim outofServiceFlag As Boolean = False
                Dim holderString As String = fedItems(Counter).InnerXml
                Dim outageName As String = ""
                ' Items without a Federal TAM line are skipped.
                If Not holderString.Contains("<div><b>Federal TAM:</b>") Then
                    Continue For
                End If

                ' 25 is the length of "<div><b>Federal TAM:</b> ". Example: the owner "DOE, JOHN"
                ' is split at the comma into "JOHN" and "DOE", giving "JOHN_DOE | UNDEF".
                Dim findOwnerStart As Integer = holderString.IndexOf("<div><b>Federal TAM:</b> ") + 25
                Dim findOwnerEnd As Integer = holderString.IndexOf("</div>", findOwnerStart)
                ' An owner with no comma makes the last-name Substring get a length of -1 and
                ' throw. The Catch then stops processing all remaining items.
                Dim OwnerString As String = holderString.Substring(findOwnerStart, (findOwnerEnd - findOwnerStart))
                findOwnerStart = OwnerString.IndexOf(",") + 2
                findOwnerEnd = OwnerString.Length
                Dim nameString As String = OwnerString.Substring(findOwnerStart, findOwnerEnd - findOwnerStart)
                findOwnerStart = findOwnerStart - 2
                Dim lastNameString As String = OwnerString.Substring(0, findOwnerStart)
                Dim FullNameString As String = nameString + " " + lastNameString
                FullNameString = FullNameString.Replace(" ", "_")
                outageName = FullNameString + " | UNDEF"
                Dim messyString As String = outageName.ToUpper
                ' outageName equals the Title String


                ' Stripout the Last name First > First name Last
                If Not (messyString.Contains("_")) Then 'if no underscore then we strip out the first name and last name from the messyString
                    'find index of "," and 2 strings after that is first char in firstname. This is the firstname char of the whole string. End with "|" -1
                    Dim firstNameStart = messyString.IndexOf(",") + 2
                    Dim firstNameEnd = messyString.IndexOf("|") - 1
                    nameString = messyString.Substring(firstNameStart, firstNameEnd - firstNameStart)
                    nameString = nameString.Replace(" ", "_")
                    'find index of "," and come back one char to get last of the lastname. This is the end letter of the whole string.
                    Dim lastNameEnd = messyString.IndexOf(",") - 1
                    lastNameString = messyString.Substring(1, lastNameEnd)
                    'Join them
                    outageName = nameString + "_" + lastNameString
                Else 'whatever string is there is good to go. A normal name
                    ' For "JOHN_DOE | UNDEF" the pipe is at 9, so the first 8 characters,
                    ' "JOHN_DOE", are kept.
                    Dim removePipeIndex As Integer = messyString.IndexOf("|") - 1
                    outageName = messyString.Substring(0, removePipeIndex)
                End If
                'Trim out spaces with underScores
                outageName = outageName.Replace(" ", "_")
                ' A single pass collapses a doubled underscore, such as one left by a double
                ' space; three in a row become two.
                outageName = outageName.Replace("__", "_")

                ' 15 and 13 below are the lengths of "Start Time:</b>" and "End Time:</b>".
                Dim startFindIndex As Integer = holderString.IndexOf("Start Time:</b>") + 15
                Dim endFindIndex As Integer = holderString.IndexOf("</div>", startFindIndex)
                Dim datePullString As String = holderString.Substring(startFindIndex, endFindIndex - startFindIndex)
                ' The time text is parsed with the current culture. Items that have not started
                ' yet are skipped.
                Dim startDate As Date = DateTime.Parse(datePullString).ToString("MM/dd/yyyy HH:mm:ss tt")
                'Is endate current or not
                If startDate > nowTime Then 'The start date is greater than now. Skip
                    Continue For
                End If

                Dim startFindIndexEN As Integer = holderString.IndexOf("End Time:</b>") + 13
                Dim endFindIndexEN As Integer = holderString.IndexOf("</div>", startFindIndexEN)
                Dim datePullStringEN As String = holderString.Substring(startFindIndexEN, endFindIndexEN - startFindIndexEN)
                Dim endDate As Date = DateTime.Parse(datePullStringEN).ToString("MM/dd/yyyy HH:mm:ss tt")
                'Exit for if outage is over.....
                If endDate < nowTime Then
                    Continue For
                End If
                'deal with duplicate names
                If Not (nameArray.Contains(outageName)) Then 'check if name is in list.
                    nameArray.Add(outageName)
                End If
            Next
        Catch ex As Exception
            If suppressErrorsCheckBox.Checked = False Then
                MessageBox.Show(ex.Message, "Problem reading Fed Outage Calendar")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: clear everything, load the calendar and lookup tables, add daily outages,
    ''' then substitute names and filter the scorecard against the result.
    ''' </summary>
    Private Sub refreshScoreCardButton_Click(sender As Object, e As EventArgs) Handles refreshScoreCardButton.Click
        System.Net.ServicePointManager.Expect100Continue = False
        fedListview.FullRowSelect = True
        rmNameTextbox.Text = "NO_CEM" 'reset rm label
        'start defaults
        tsmManagerName = ""
        ctlName = ""
        fedListview.Items.Clear()
        'clear lists
        outageListbox.Items.Clear()
        dedicatedAccountsArray.Clear()
        nameSubstitutionArray.Clear()
        nameArray.Clear()

        readFromFedCalendar()
        readDailyOutage()

        ' With debug off, the TEST_DONOTUSE name counts as out, so a manager row with that name
        ' never shows. The counter below subtracts it again.
        If debugCheckBox.Checked = False Then 'turn on test trigger
            nameArray.Add("TEST_DONOTUSE")
        End If

        ' Sorting happens before substitution, so the list order follows the original names, not
        ' the replacements.
        nameArray.Sort()
        Dim outageCounter As Integer = 0
        For Each holdOutName In nameArray
            'substitute names and then clear
            If nameSubstitutionArray.Contains(holdOutName) Then 'change it out
                dbLocate()
                Try
                    Dim myConnect As New MySqlConnection(globalConnectionString)
                    myConnect.Open()
                    Dim query As String = "SELECT * from nameSwap" & " WHERE inName=@inName"
                    Dim sqlComm As New MySqlCommand(query, myConnect)
                    sqlComm.Parameters.AddWithValue("@inName", holdOutName)
                    Dim sqlDataReader As MySqlDataReader = sqlComm.ExecuteReader()
                    While sqlDataReader.Read
                        holdOutName = sqlDataReader.GetString("outName")
                    End While
                    sqlDataReader.Close()
                    myConnect.Close()
                Catch ex As MySqlException
                    If suppressErrorsCheckBox.Checked = False Then
                        MessageBox.Show(ex.Message, "Problem reading nameSwap")
                    End If
                End Try
            End If

            ' The substituted name is what outageArray holds, so it must match
            ' resolutionManagers.name exactly, case included, to hide that manager.
            outageListbox.Items.Add(holdOutName)
            outageArray.Add(holdOutName) 'has to be done this way or tempArray empties on new scrape.
            outageCounter = outageCounter + 1
        Next
        If debugCheckBox.Checked = False Then 'take the test trigger out of the count
            outageCounter = outageCounter - 1
        End If
        'Populate the Scorecard
        fedListview.View = View.Details
        dbLocate()
        Try
            Dim SQLConnection As New MySqlConnection(globalConnectionString)
            SQLConnection.Open()
            Dim command As MySqlCommand
            Dim reader As MySqlDataReader
            Dim query As String
            ' Left-joins today's history rows to each FED manager and sums weight and counts
            ' service requests per name. A manager with no rows today gets 0 and 0. RAND() breaks
            ' remaining ties.
            query = "SELECT 
resolutionManagers.`name`, 
resolutionManagers.srRm, 
resolutionManagers.skill1,
resolutionManagers.skill2,
resolutionManagers.skill3,
IFNULL(SUM(serviceRequestDataHistorical.weight),0) AS weight,
COUNT(serviceRequestDataHistorical.serviceRequest) AS tally,
IFNULL(serviceRequestDataHistorical.timeStamp,""0000-00-00 00:00:00"") AS timeStamp
FROM 
resolutionManagers
LEFT JOIN serviceRequestDataHistorical 
ON resolutionManagers.`name`= serviceRequestDataHistorical.`name`
AND DATE(serviceRequestDataHistorical.timeStamp)=CURDATE() 
WHERE lob='FED' 
GROUP BY resolutionManagers.`name`
ORDER BY weight DESC, tally DESC, TIME(serviceRequestDataHistorical.timeStamp) DESC, RAND();
"

            command = New MySqlCommand(query, SQLConnection)
            reader = command.ExecuteReader
            While reader.Read
                Dim rmName As String = reader.GetString("name") 'Name
                Dim tally As Integer = reader.GetInt16("tally") 'Tally
                Dim weight As Integer = reader.GetInt16("weight") 'Weight
                Dim srRM As Integer = reader.GetInt16("srRM")
                If Not outageArray.Contains(rmName) Then

                    Dim tempString(3) As String
                    Dim listItem As ListViewItem
                    tempString(0) = rmName
                    tempString(1) = tally.ToString
                    tempString(2) = weight.ToString
                    tempString(3) = ""
                    ' An srRm value of 1 shows a check mark in the fourth column.
                    If srRM = 1 Then
                        tempString(3) = "✔"
                    End If
                    listItem = New ListViewItem(tempString)
                    ' Each row is inserted at the top, which reverses the query order. Rows
                    ' arriving with weights 60, 20, 0 end up listed 0, 20, 60, so the least-loaded
                    ' manager is first.
                    fedListview.Items.Insert(0, listItem)
                End If
            End While
            reader.Close()
            command = New MySqlCommand("SELECT COUNT(id) FROM resolutionManagers", SQLConnection)
            Dim countALL As Integer
            countALL = command.ExecuteScalar
            SQLConnection.Close()
        Catch ex As MySqlException
            If suppressErrorsCheckBox.Checked = False Then
                MessageBox.Show(ex.Message, "Problem reading resolutionManagers")
            End If
        End Try

        Dim timeDate As DateTime = DateTime.Now
        timeDate = DateTime.Parse(timeDate).ToString("HH:mm:ss tt")

        'More values for sorting
        Try
            dbLocate()
            Dim SQLConnection As New MySqlConnection(globalConnectionString)
            SQLConnection.Open()
            Dim command As MySqlCommand
            command = New MySqlCommand("SELECT COUNT(id) FROM resolutionManagers WHERE lob='FED'", SQLConnection)
            Dim countFED As Integer
            countFED = command.ExecuteScalar
            Dim fedTotalCount = fedListview.Items.Count
            SQLConnection.Close()
        Catch ex As Exception

        End Try

    End Sub


    Private Sub rmNameTextbox_TextChanged(sender As Object, e As EventArgs) Handles rmNameTextbox.TextChanged

    End Sub
    Private Sub fedListview_DoubleClick(sender As Object, e As EventArgs) Handles fedListview.DoubleClick
        ' The selected manager's name becomes the chosen manager and is copied to the clipboard.
        rmNameTextbox.Text = fedListview.SelectedItems(0).SubItems(0).Text
        Clipboard.SetText(rmNameTextbox.Text)

        ' For one specific name, the clipboard receives a fixed code instead of the name.
        If rmNameTextbox.Text = "ALEX.SAMPLE" Then 'Easter Egg to change your RBC code. You're my boy Blue.
            Clipboard.SetText("SAMPLEA1")
        End If
    End Sub

    'on double click select name and clear out the RBC field, for little convenience
    Private Sub outageListbox_DoubleClick(sender As Object, e As EventArgs) Handles outageListbox.DoubleClick
        ' The chosen outage name becomes the manager name and is copied to the clipboard, with the
        ' same special case below.
        rmNameTextbox.Text = outageListbox.SelectedItem
        Clipboard.SetText(rmNameTextbox.Text)

        If rmNameTextbox.Text = "ALEX.SAMPLE" Then 'Easter Egg to change your RBC code. You're my boy Blue.
            Clipboard.SetText("SAMPLEA1")
        End If
    End Sub

    Private Sub importDataButton_Click(sender As Object, e As EventArgs) Handles importDataButton.Click
        'Clear All and start Fresh
        resetLevers()

        Dim copiedText As String 'grab copied text
        copiedText = My.Computer.Clipboard.GetText()

        ' Exactly one marker is expected, and the checks run in order. A LightningDump text also
        ' containing DeltaDumpVer ends with dumpVer L.
        dumpSwitch = False 'Reset dump flag
        dumpVer = ""
        'Look for delta dump and strip out info
        If copiedText.Contains("DeltaDumpVer") Then 'DeltaDump found
            dumpSwitch = True
            dumpVer = "D"
        End If

        ' SalesForceDump leaves dumpSwitch False, so Tag, BUID and Customer get placeholders, but
        ' its weight gets the extra 20.
        If copiedText.Contains("SalesForceDump") Then 'SalesForce dump found
            vxRailWeightSwitch = True 'Change to vxRailWeight!!!!
            dumpVer = "S"
        End If

        If copiedText.Contains("LightningDump") Then 'LightningDump found
            dumpSwitch = True
            dumpVer = "L"
        End If

        ' Text with none of the four markers is rejected. Within this branch, a missing key or one
        ' lacking a following line break makes stripOutText throw, and only the BUID step catches
        ' that.
        If copiedText.Contains("DeltaDumpVer") Or copiedText.Contains("SalesForceDump") Or copiedText.Contains("NoDumpVer") Or copiedText.Contains("LightningDump") Then 'DeltaDump or NoDumpVerr Found
            Dim indexStart As Integer = 0
            Dim indexLength As Integer = 0

            'stripout SR#
            serviceRequestTextbox.Text = stripOutText(copiedText, "SR=")
            Dim srTextString As String = serviceRequestTextbox.Text.ToUpper
            ' An SR containing HAC overrides the source code. The no-dump template's "HAC
            ' SRT_DIRECT" therefore stores H.
            If srTextString.Contains("HAC") Then
                dumpVer = "H"
            End If

            'stripout BUID
            'check for delta or lighting 
            Dim tagString As String = ""
            If dumpSwitch = True Then
                tagString = stripOutText(copiedText, "Tag=")
            Else
                tagString = ("NOTAG")

            End If
            serviceTagTextBox.Text = tagString

            'Severity

            'dump version check for dump version L
            If dumpVer <> "L" Then
                severityTextBox.Text = stripOutText(copiedText, "Severity=")
            Else
                severityTextBox.Text = stripOutText(copiedText, "Priority=")
            End If

            'SRTitle
            srTitleTextBox.Text = stripOutText(copiedText, "SRTitle")

            'pull account name
            Dim accountNameString As String = stripOutText(copiedText, "Account=")
            accountNameTextBox.Text = accountNameString

            'Check for dedicated account name strings
            Dim rmdedNameString As String = ""
            Dim crmdedNameLOBString As String = ""

            ' Each dedicated account is matched as a whole word, with regex characters escaped.
            ' "ACME" matches "ACME CORP" but not "ACMEX". Every match queries that account and
            ' shows a popup with its manager and LOB.
            For Each chkString As String In dedicatedAccountsArray
                Dim chkStringMatches = Regex.Matches(accountNameTextBox.Text, "\b" + Regex.Escape(chkString) + "\b")
                If chkStringMatches.Count > 0 Then
                    dbLocate()
                    Try                 'Populate the DedicatedAccount Array
                        Dim myConnect As New MySqlConnection(globalConnectionString)
                        myConnect.Open()
                        Dim query As String = "SELECT * from dedicatedAccounts" & " WHERE accountName=@accountName"
                        Dim sqlComm As New MySqlCommand(query, myConnect)
                        sqlComm.Parameters.AddWithValue("@accountName", chkString)
                        Dim sqlDataReader As MySqlDataReader = sqlComm.ExecuteReader()
                        While sqlDataReader.Read
                            ' If the query returns no row, the popup reuses the manager and LOB
                            ' from the previous match, or shows them empty.
                            rmdedNameString = sqlDataReader.GetString("rmName")
                            crmdedNameLOBString = sqlDataReader.GetString("lob")
                        End While
                        sqlDataReader.Close()
                        myConnect.Close()
                    Catch ex As MySqlException
                        If suppressErrorsCheckBox.Checked = False Then
                            MessageBox.Show(ex.Message, "Problem reading dedicatedAccounts")
                        End If
                    End Try
                    Dim matchString As String = "Possible match of " + chkString + " for " + accountNameTextBox.Text + ". Possible dedicated RM is " + rmdedNameString + " - " + crmdedNameLOBString
                    MsgBox(matchString, vbOKOnly, "Possible Dedicated Account")
                End If
            Next

            'Get BUID
            Dim buidString As String = ""
            ' A missing BUID key is swallowed here and leaves the field empty.
            Try
                If dumpSwitch = True Then
                    buidString = stripOutText(copiedText, "BUID=")
                Else
                    buidString = "00"
                End If
            Catch ex As Exception

            End Try
            buidTextbox.Text = buidString

            'Steal out the Customer number and replace
            Dim customerNumString As String = ""
            If dumpSwitch = True Then
                ' Customer is read to the line end when a Product key exists, otherwise to the end
                ' of the text. A missing Customer key makes Substring throw.
                indexStart = copiedText.IndexOf("Customer=")
                If copiedText.Contains("Product=") Then
                    indexLength = copiedText.IndexOf(vbCrLf, indexStart) - indexStart
                Else
                    indexLength = copiedText.Length - indexStart
                End If

                customerNumString = copiedText.Substring(indexStart, indexLength)
                customerNumString = deltaDumpClean(customerNumString)
            Else
                customerNumString = "0000000"
            End If
            customerNumberTextbox.Text = customerNumString
            mainProgressBar.Value = 45


            'Check what machines are involved
            If copiedText.Contains("Product=") Then
                ' Product is read to the end of the text. deltaDumpClean then keeps the part
                ' between the first and second "=" and removes CR+LF pairs, so "Product=R740" +
                ' vbCrLf gives "R740".
                indexStart = copiedText.IndexOf("Product=")
                indexLength = copiedText.Length - indexStart
                Dim machineDescString As String = copiedText.Substring(indexStart, indexLength)
                machineDescString = deltaDumpClean(machineDescString)
                machineDescTextBox.Text = machineDescString.ToUpper
                mainProgressBar.Value = 60

            End If

            mainProgressBar.Value = 70

            tamNameTextbox.Text = "NO_TAM" 'Default code

            'Check history of the account number
            checkAccountPreviousHistory(accountNameString)

        Else 'Not a good dump we liek errors so lets have one.
            MsgBox("Incorrect Text. ", MsgBoxStyle.OkOnly, "Error Encountered")
        End If
        mainProgressBar.Value = 100
        mainProgressBar.Value = 0
    End Sub

    Private Sub emailButton_Click(sender As Object, e As EventArgs) Handles emailButton.Click
        ' Read before rmEngagementMail, which shows its own message when no manager is chosen;
        ' changeStatus resets the field afterwards.
        Dim rmChosen As Boolean = rmNameTextbox.Text <> "NO_CEM"
        rmEngagementMail()
        If Not rmChosen Then Exit Sub
        buildEmail()
        changeStatus()
    End Sub

    Private Sub clearFieldsButton_Click(sender As Object, e As EventArgs) Handles clearFieldsButton.Click
        tsmManagerName = ""
        serviceRequestTextbox.Text = ""
        serviceTagTextBox.Text = ""
        ccnTextBox.Text = ""
        machineDescTextBox.Text = ""
        rmNameTextbox.Text = "NO_CEM"
        tamNameTextbox.Text = "NO_TAM" 'keep default
        buidTextbox.Text = ""
        customerNumberTextbox.Text = ""
        accountNameTextBox.Text = "ACCOUNT_NAME"
        lobMemoryString = ""
        srTitleTextBox.Text = ""
        severityTextBox.Text = ""
        ToolStripStatusLabel2.Text = "In Progres -                "

        ToolStripStatusLabel2.Text = "Last Update -                "

    End Sub

    Private Sub RBCButton_Click(sender As Object, e As EventArgs) Handles RBCButton.Click
        Dim timeDate As DateTime = DateTime.Now
        timeDate = DateTime.Parse(timeDate).ToString("HH:mm:ss tt")
        Dim rbcErrorFlag As Boolean = False
        Dim rbcName As String = "NO_CEM"
        Dim rbcAccount As String = "0000000000"
        Dim copiedtext As String = RBCTextBox.Text
        copiedtext = copiedtext.Trim
        Try
            ' Expects the stamp written by rmEngagementMail. "rbc::JOHN_DOE|12345::rbc" gives name
            ' JOHN_DOE and SR 12345. Missing markers or a missing "|" throw here, and the error
            ' flag stops the delete.
            Dim indexStart = copiedtext.IndexOf("rbc::") + 5
            Dim indexEnd = copiedtext.IndexOf("::rbc")
            Dim rbcCode = copiedtext.Substring(indexStart, indexEnd - indexStart)
            rbcCode = Trim(rbcCode) 'strip out blank spaces

            'reading string and looking for | and then making the split from there.
            Dim separateStrings As String()
            separateStrings = rbcCode.Split("|")
            rbcName = separateStrings(0)
            rbcAccount = separateStrings(1)
            rbcLastLabel.Text = "Last RBC - " + timeDate + " " + rbcName + " " + rbcAccount
        Catch ex As Exception
            MsgBox("Trouble reading RBC Code", vbOKOnly, "Error Encountered")
            rbcErrorFlag = True
        End Try

        If rbcErrorFlag Then Exit Sub
        Try
            'add value to SQL table.
            dbLocate()
            Dim connection As New MySqlConnection(globalConnectionString)
            connection.Open()
            'findout if name and account have entry

            Dim changeQuery = "DELETE FROM serviceRequestDataHistorical WHERE name=@name AND serviceRequest=@serviceRequest ORDER BY timeStamp DESC LIMIT 1"
            Dim sqlCommand As New MySqlCommand(changeQuery, connection)
            sqlCommand.Parameters.AddWithValue("@name", rbcName)
            sqlCommand.Parameters.AddWithValue("@serviceRequest", rbcAccount)
            sqlCommand.ExecuteNonQuery()
            connection.Close()
        Catch ex As MySqlException
            If suppressErrorsCheckBox.Checked = False Then
                MessageBox.Show(ex.Message, "Problem updating resolutionManagers or deleting historical data")
            End If
        End Try

        RBCTextBox.Text = ""
        ' The refresh shows the reduced totals, and the clear readies the form for the next
        ' request.
        refreshScoreCardButton.PerformClick()
        clearFieldsButton.PerformClick()


    End Sub

    Private Sub rbcLastLabel_Click(sender As Object, e As EventArgs) Handles rbcLastLabel.Click

    End Sub

    Private Sub executiveRadioButton_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub emergencyMode_CheckedChanged(sender As Object, e As EventArgs)
        Dim msg As String = ""
        Dim title As String = ""
        MsgBox(msg, vbOKOnly, title)
    End Sub

    Private Sub assemblyVersionLabel_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub lowerStatusStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles lowerStatusStrip.ItemClicked

    End Sub

    Private Sub accountNameTextBox_TextChanged(sender As Object, e As EventArgs) Handles accountNameTextBox.TextChanged

    End Sub

    Private Sub noServiceRequestDumpButton_Click(sender As Object, e As EventArgs) Handles noServiceRequestDumpButton.Click
        resetLevers()
        ' Every key is followed by CR+LF so stripOutText finds each line end. NoDumpVer keeps
        ' dumpSwitch False, giving NOTAG, 00 and 0000000, and the HAC SR gives dumpVer H. The user
        ' then imports it from the clipboard.
        Dim copiedText As String = vbCrLf + "NoDumpVer=1.0" + vbCrLf + "SR=HAC SRT_DIRECT" + vbCrLf + "Severity=2" + vbCrLf + "SRTitle=No SR Title" + vbCrLf + "Tag=Tag Undefined" + vbCrLf + "Account=Account Undefined" + vbCrLf + "BUID=99" + vbCrLf + "Customer=Customer Undefined" + vbCrLf + "Product=Product Undefined" + vbCrLf
        Clipboard.SetText(copiedText)
    End Sub

    Private Sub Strobe_Click(sender As Object, e As EventArgs)
        Dim newTextVar1 As String = getOauth2ResponseString("J02FHL2")
        Console.WriteLine(newTextVar1)
        MsgBox(newTextVar1)
    End Sub


    Private Sub updateTimer_Tick(sender As Object, e As EventArgs) Handles updateTimer.Tick
        ' Fires only after getUpdate has downloaded the file. It starts the new copy and closes
        ' this instance.
        Process.Start(directoryPath + "\CAT-F.exe")
        Application.Exit()
    End Sub

    Private Sub msgTypeComboBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Console.WriteLine("Starting My Run for the empire")
        ' Selecting the first entry gives the escalation type a defined value before any email is
        ' built.
        escalationTypeDropDown.SelectedIndex = 0

        Me.Text = "CAT_F - Version:  " & FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileVersion

        'set domain name
        Try
            ' The Windows account name, upper-cased with its domain prefix removed, fills
            ' domainName. That field supplies the calendar login and the assigner column.
            checkDomainName = WindowsIdentity.GetCurrent().Name.ToString()
            checkDomainName = checkDomainName.ToUpper
            checkDomainName = checkDomainName.Replace("AMERICAS\", "")
        Catch ex As Exception
            MsgBox(ex.Message)
            checkDomainName = ""
        End Try
        domainName.Text = checkDomainName
    End Sub

End Class
