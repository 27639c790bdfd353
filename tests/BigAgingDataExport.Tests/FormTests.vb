' The form as the program creates it, shown, its buttons clicked and its dialogs answered, against
' the SQL Server stand-in started in this process on a free port; the designer's connection string
' finds it through the stand-in's SQL Server Browser.
Public Class FormTests
    Implements IDisposable

    Private ReadOnly form As New AgingDataExportForm()

    Shared Sub New()
        Server.Start(0)
    End Sub

    Public Sub New()
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private Function Find(name As String) As Control
        Return form.Controls.Find(name, True).Single()
    End Function

    Private Shared Function Field(target As Object, name As String, Optional declaredOn As Type = Nothing) As Object
        Return If(declaredOn, target.GetType()).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    ' Clicks the button and answers each dialog that it opens: the save dialog with savePath, a
    ' message box with OK. Returns the last message box's text. Past the deadline every dialog
    ' still open is cancelled, so that a test fails instead of hanging.
    Private Function Click(button As String, Optional savePath As String = Nothing) As String
        Dim text As String = Nothing, answered As New List(Of Form), deadline = Now.AddSeconds(30)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToList()
                    If Now > deadline Then
                        dialog.BeginInvoke(Sub() dialog.DialogResult = DialogResult.Cancel)
                    ElseIf Not answered.Contains(dialog) Then
                        answered.Add(dialog)
                        If dialog.GetType().Name = "DialogForm" Then
                            CType(Field(Field(dialog, "owner"), "fileNameComboBox", GetType(FileDialog)), ComboBox).Text = savePath
                            dialog.BeginInvoke(Sub() dialog.AcceptButton.PerformClick())
                        Else
                            text = CStr(Field(dialog, "msgbox_text"))
                            dialog.BeginInvoke(Sub() dialog.DialogResult = DialogResult.OK)
                        End If
                    End If
                Next
            End Sub
        timer.Start()
        CType(Find(button), Button).PerformClick()
        timer.Dispose()
        Return text
    End Function

    Private Sub Open(tab As String)
        form.xtcDetail.SelectedTab = CType(Find("xtp" & tab & "Aging"), TabPage)
    End Sub

    Private Function Shown(tab As String) As DataTable
        Open(tab)
        Assert.Null(Click("btn" & tab & "AgingGetData"))
        Return CType(CType(Find("grd" & tab & "Aging"), DataGridView).DataSource, DataTable)
    End Function

    Private Function Exported(tab As String) As DataTable
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xml")
        Assert.Equal("Data exported successfully", Click("btn" & tab & "AgingExportData", file))
        Dim table As New DataTable()
        table.ReadXml(file)
        IO.File.Delete(file)
        Return table
    End Function

    <Fact>
    Public Sub StartShowsConnectionStringAndBothTabs()
        Assert.Equal("BraneVia Aging Data Export", form.Text)
        Assert.StartsWith("Data Source=.\SQLSERVER2022;", form.txtConnectionString.Text)
        Assert.Equal({"Supplier Aging", "Customer Aging"}, form.xtcDetail.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
        Assert.StartsWith("exec [pfims71810SupAgingListing] ", form.txtSupAgingQuery.Text)
        Assert.StartsWith("exec [pfims71780CusAgingListing] ", form.txtCusAgingQuery.Text)
    End Sub

    <Fact>
    Public Sub TestConnectSaysWhetherTheServerAnswers()
        Assert.Equal("Connection successful", Click("btnTestConnect"))
        form.txtConnectionString.Text = "Data Source=127.0.0.1,1;User ID=sa;Password=x;Connect Timeout=1"
        Assert.StartsWith("Connection failed: ", Click("btnTestConnect"))
    End Sub

    ' The grid shows the listing of the query's branch as of its date, a column a field.
    <Theory, InlineData("Sup"), InlineData("Cus")>
    Public Sub GetDataShowsTheListingInTheGrid(tab As String)
        Dim table = Shown(tab)
        Dim grid = CType(Find("grd" & tab & "Aging"), DataGridView)
        Assert.Equal(table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName), grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.DataPropertyName))
        Assert.Equal(table.Rows.Count, grid.Rows.Count)
        Assert.NotEmpty(table.Rows)
        For Each row As DataRow In table.Rows
            Assert.Equal("HQ", row("Branch"))
            Assert.Equal((#2024-07-31# - Date.Parse(row("DocDate"))).Days, row("AgeDays"))
        Next
        Assert.Equal(GetType(Double), table.Columns("Outstanding").DataType)
    End Sub

    <Theory, InlineData("Sup"), InlineData("Cus")>
    Public Sub ExportWritesTheTableWithItsSchema(tab As String)
        Dim table = Shown(tab)
        Dim file = Exported(tab)
        Assert.Equal(table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName & c.DataType.Name), file.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName & c.DataType.Name))
        Assert.Equal(table.Rows.Cast(Of DataRow).Select(Function(r) r.ItemArray), file.Rows.Cast(Of DataRow).Select(Function(r) r.ItemArray))
    End Sub

    ' Nothing to export before Get Data; a rejected query says why, and Export still works.
    <Theory, InlineData("Sup"), InlineData("Cus")>
    Public Sub ErrorsAreShownAndTheWindowStaysUsable(tab As String)
        Open(tab)
        Assert.Equal("No data to export", Click("btn" & tab & "AgingExportData"))
        Find("txt" & tab & "AgingQuery").Text = "exec [NoSuchListing]"
        Assert.Contains("Could not find stored procedure 'NoSuchListing'.", Click("btn" & tab & "AgingGetData"))
        Exported(tab)
    End Sub
End Class
