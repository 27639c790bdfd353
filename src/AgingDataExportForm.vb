' Pulls two aging result sets from SQL Server and saves each one as an XML file. The connection
' string and each query come from text boxes. A Get button runs its query into a form-level
' DataTable and binds the table to a grid. The matching Export button writes that same table out,
' so Get must run first. The supplier and customer paths are parallel copies that share only the
' connection string box.
Imports System.Data.SqlClient
Public Class AgingDataExportForm
    ''' <summary>
    ''' Stays Nothing until the first Get, which is how the export methods detect that nothing has
    ''' been fetched.
    ''' </summary>
    Dim dtSupAging As DataTable
    Dim dtCusAging As DataTable
    Private Sub btnTestConnect_Click(sender As Object, e As EventArgs) Handles btnTestConnect.Click
        DoTestConnection()
    End Sub
    Private Sub DoTestConnection()
        ' create a connection object
        Dim conn As New SqlConnection(txtConnectionString.Text)
        Try
            conn.Open()
            MessageBox.Show("Connection successful")
        Catch ex As Exception
            MessageBox.Show("Connection failed: " & ex.Message)
        Finally
            ' Runs whether or not Open succeeded, and closing a connection that never opened does
            ' not throw.
            conn.Close()
        End Try
    End Sub
    Private Sub btnSupAgingGetData_Click(sender As Object, e As EventArgs) Handles btnSupAgingGetData.Click
        DoGetSupAgingData()
    End Sub
    Private Sub DoGetSupAgingData()
        Dim conn As New SqlConnection(txtConnectionString.Text)
        Dim cmd As New SqlCommand(txtSupAgingQuery.Text, conn)
        ' CommandTimeout is in seconds, so 30000 allows about 8.3 hours before the query is
        ' abandoned.
        cmd.CommandTimeout = 30000
        Dim da As New SqlDataAdapter(cmd)
        ' The table is replaced before the Try, so a failed query leaves an empty table that is
        ' not Nothing, and a later export writes that table instead of reporting no data.
        dtSupAging = New DataTable("MasterData")
        Try
            conn.Open()
            da.Fill(dtSupAging)
            grdSupAging.DataSource = dtSupAging
            gvSupAging.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors DoGetSupAgingData for the customer query, grid and table.
    ''' </summary>
    Private Sub DoGetCusAgingData()
        Dim conn As New SqlConnection(txtConnectionString.Text)
        Dim cmd As New SqlCommand(txtCusAgingQuery.Text, conn)
        cmd.CommandTimeout = 30000
        Dim da As New SqlDataAdapter(cmd)
        dtCusAging = New DataTable("MasterData")
        Try
            conn.Open()
            da.Fill(dtCusAging)
            grdCusAging.DataSource = dtCusAging
            gvCusAging.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub
    Private Sub btnSupAgingExportData_Click(sender As Object, e As EventArgs) Handles btnSupAgingExportData.Click
        DoExportSupAgingData()
    End Sub
    Private Sub DoExportSupAgingData()
        If dtSupAging Is Nothing Then
            MessageBox.Show("No data to export")
            Exit Sub
        End If

        Dim sfd As New SaveFileDialog()
        ' The timestamp gives year, month, day, an underscore and 24-hour time, so repeated
        ' exports get distinct names that sort in time order.
        sfd.FileName = String.Format("SupAgingData_{0}.xml", Now.ToString("yyyyMMdd_HHmmss"))
        sfd.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
        ' FilterIndex is one-based, so 1 preselects the XML filter.
        sfd.FilterIndex = 1
        sfd.RestoreDirectory = True

        If sfd.ShowDialog() = DialogResult.OK Then
            ' WriteSchema embeds the column types so ReadXml can load the file back, and rows are
            ' written under the table name MasterData.
            dtSupAging.WriteXml(sfd.FileName, XmlWriteMode.WriteSchema)
            MessageBox.Show("Data exported successfully")
        End If
    End Sub
    Private Sub btnCusAgingGetData_Click(sender As Object, e As EventArgs) Handles btnCusAgingGetData.Click
        DoGetCusAgingData()
    End Sub
    ''' <summary>
    ''' Same flow as DoExportSupAgingData, using the customer table and file prefix.
    ''' </summary>
    Private Sub DoExportCusAgingData()
        If dtCusAging Is Nothing Then
            MessageBox.Show("No data to export")
            Exit Sub
        End If

        Dim sfd As New SaveFileDialog()
        sfd.FileName = String.Format("CusAgingData_{0}.xml", Now.ToString("yyyyMMdd_HHmmss"))
        sfd.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
        sfd.FilterIndex = 1
        sfd.RestoreDirectory = True

        If sfd.ShowDialog() = DialogResult.OK Then
            dtCusAging.WriteXml(sfd.FileName, XmlWriteMode.WriteSchema)
            MessageBox.Show("Data exported successfully")
        End If
    End Sub

    Private Sub btnCusAgingExportData_Click(sender As Object, e As EventArgs) Handles btnCusAgingExportData.Click
        DoExportCusAgingData()
    End Sub
End Class
