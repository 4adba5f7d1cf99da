'Drives the form as a user would: shown, its MessageBoxes read and answered, the stand-in database read.
Module Ui
    Public Const Db As String = "server=main-server.example;uid=DB_USER;pwd=DB_PASSWORD;database=fed_rmse;port=3389;SslMode=Required"

    Function Shown() As CAT_F.msgTypeComboBox
        Dim f As New CAT_F.msgTypeComboBox()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    'Runs act, answering every MessageBox it raises; returns their texts.
    Function Boxes(act As Action, Optional answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim texts As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each box In Application.OpenForms.Cast(Of Form).Where(Function(o) o.GetType().Name = "MessageBoxForm").ToList()
                                   texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                                   box.DialogResult = answer
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Dispose()
        End Try
        Return texts
    End Function

    Function Click(b As Button) As List(Of String)
        Return Boxes(AddressOf b.PerformClick)
    End Function

    Sub DoubleClick(c As Control)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Function Sql(query As String, ParamArray values() As Object) As Object
        Using c As New MySqlConnection(Db)
            c.Open()
            Dim cmd As New MySqlCommand(query, c)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    'How many more database connections DB_USER holds open, pooled ones included, after two clicks of b from emptied pools.
    Function ConnectionsLeftOpen(b As Button) As Long
        Const count As String = "SELECT COUNT(*) FROM information_schema.PROCESSLIST WHERE USER='DB_USER'"
        MySqlConnection.ClearAllPools()
        Dim before = CLng(Sql(count))
        Click(b)
        Click(b)
        Return CLng(Sql(count)) - before
    End Function

    Function Outage(f As CAT_F.msgTypeComboBox) As String()
        Return f.outageListbox.Items.Cast(Of String).OrderBy(Function(n) n).ToArray()
    End Function

    Function Scored(f As CAT_F.msgTypeComboBox) As String()
        Return f.fedListview.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(n) n).ToArray()
    End Function

    Function Dump(ParamArray lines() As String) As String
        Return vbCrLf & String.Join(vbCrLf, lines) & vbCrLf
    End Function
End Module

'Each test gets its own shown form; the history rows that tests write (SR "TEST-…") are removed after it.
Public MustInherit Class FormTest
    Implements IDisposable
    Protected ReadOnly f As CAT_F.msgTypeComboBox = Shown()

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
        Sql("DELETE FROM serviceRequestDataHistorical WHERE serviceRequest LIKE 'TEST-%'")
    End Sub
End Class
