Imports BigAgingDataExport

Public Class FormTests
    Implements IDisposable

    ' The window as the program's start creates it.
    Private ReadOnly form As New AgingDataExportForm()

    Public Sub New()
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    <Fact>
    Public Sub StartShowsConnectionStringAndBothTabs()
        Assert.Equal("BraneVia Aging Data Export", form.Text)
        Assert.StartsWith("Data Source=.\SQLSERVER2022;", form.txtConnectionString.Text)
        Assert.Equal({"Supplier Aging", "Customer Aging"}, form.xtcDetail.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
        Assert.StartsWith("exec [pfims71810SupAgingListing] ", form.txtSupAgingQuery.Text)
        Assert.StartsWith("exec [pfims71780CusAgingListing] ", form.txtCusAgingQuery.Text)
    End Sub
End Class
