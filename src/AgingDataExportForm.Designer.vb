<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AgingDataExportForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        gcDBConnection = New DevExpress.XtraEditors.GroupControl()
        xtcDetail = New DevExpress.XtraTab.XtraTabControl()
        xtpSupAging = New DevExpress.XtraTab.XtraTabPage()
        xtpCusAging = New DevExpress.XtraTab.XtraTabPage()
        pnlSupAging = New DevExpress.XtraEditors.PanelControl()
        txtSupAgingQuery = New DevExpress.XtraEditors.MemoEdit()
        pnlSupAgingAction = New DevExpress.XtraEditors.PanelControl()
        btnSupAgingGetData = New DevExpress.XtraEditors.SimpleButton()
        btnSupAgingExportData = New DevExpress.XtraEditors.SimpleButton()
        grdSupAging = New DevExpress.XtraGrid.GridControl()
        gvSupAging = New DevExpress.XtraGrid.Views.Grid.GridView()
        txtConnectionString = New DevExpress.XtraEditors.TextEdit()
        btnTestConnect = New DevExpress.XtraEditors.SimpleButton()
        pnlCusAging = New DevExpress.XtraEditors.PanelControl()
        txtCusAgingQuery = New DevExpress.XtraEditors.MemoEdit()
        pnlCusAgingAction = New DevExpress.XtraEditors.PanelControl()
        btnCusAgingExportData = New DevExpress.XtraEditors.SimpleButton()
        btnCusAgingGetData = New DevExpress.XtraEditors.SimpleButton()
        grdCusAging = New DevExpress.XtraGrid.GridControl()
        gvCusAging = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(gcDBConnection, ComponentModel.ISupportInitialize).BeginInit()
        gcDBConnection.SuspendLayout()
        CType(xtcDetail, ComponentModel.ISupportInitialize).BeginInit()
        xtcDetail.SuspendLayout()
        xtpSupAging.SuspendLayout()
        xtpCusAging.SuspendLayout()
        CType(pnlSupAging, ComponentModel.ISupportInitialize).BeginInit()
        pnlSupAging.SuspendLayout()
        CType(txtSupAgingQuery.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(pnlSupAgingAction, ComponentModel.ISupportInitialize).BeginInit()
        pnlSupAgingAction.SuspendLayout()
        CType(grdSupAging, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvSupAging, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtConnectionString.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(pnlCusAging, ComponentModel.ISupportInitialize).BeginInit()
        pnlCusAging.SuspendLayout()
        CType(txtCusAgingQuery.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(pnlCusAgingAction, ComponentModel.ISupportInitialize).BeginInit()
        pnlCusAgingAction.SuspendLayout()
        CType(grdCusAging, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvCusAging, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' gcDBConnection
        ' 
        gcDBConnection.Controls.Add(txtConnectionString)
        gcDBConnection.Controls.Add(btnTestConnect)
        gcDBConnection.Dock = DockStyle.Top
        gcDBConnection.Location = New Point(0, 0)
        gcDBConnection.Name = "gcDBConnection"
        gcDBConnection.Size = New Size(800, 131)
        gcDBConnection.TabIndex = 0
        gcDBConnection.Text = "Database Connection String"
        ' 
        ' xtcDetail
        ' 
        xtcDetail.Dock = DockStyle.Fill
        xtcDetail.Location = New Point(0, 131)
        xtcDetail.Name = "xtcDetail"
        xtcDetail.SelectedTabPage = xtpSupAging
        xtcDetail.Size = New Size(800, 449)
        xtcDetail.TabIndex = 1
        xtcDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xtpSupAging, xtpCusAging})
        ' 
        ' xtpSupAging
        ' 
        xtpSupAging.Controls.Add(grdSupAging)
        xtpSupAging.Controls.Add(pnlSupAgingAction)
        xtpSupAging.Controls.Add(pnlSupAging)
        xtpSupAging.Name = "xtpSupAging"
        xtpSupAging.Size = New Size(798, 419)
        xtpSupAging.Text = "Supplier Aging"
        ' 
        ' xtpCusAging
        ' 
        xtpCusAging.Controls.Add(grdCusAging)
        xtpCusAging.Controls.Add(pnlCusAgingAction)
        xtpCusAging.Controls.Add(pnlCusAging)
        xtpCusAging.Name = "xtpCusAging"
        xtpCusAging.Size = New Size(798, 419)
        xtpCusAging.Text = "Customer Aging"
        ' 
        ' pnlSupAging
        ' 
        pnlSupAging.Controls.Add(txtSupAgingQuery)
        pnlSupAging.Dock = DockStyle.Top
        pnlSupAging.Location = New Point(0, 0)
        pnlSupAging.Name = "pnlSupAging"
        pnlSupAging.Size = New Size(798, 100)
        pnlSupAging.TabIndex = 0
        ' 
        ' txtSupAgingQuery
        ' 
        txtSupAgingQuery.Dock = DockStyle.Fill
        txtSupAgingQuery.EditValue = "exec [pfims71810SupAgingListing] '', 'N', '', 'N', '', 'N', '2024-07-31', 'HQ', 'N', 0, 0, 30, 60, 90, 120, 150, 180, 210, 240, 270, 300, 330, 0, 'N', 'N', 'Y', 'N' " & vbCrLf
        txtSupAgingQuery.Location = New Point(2, 2)
        txtSupAgingQuery.Name = "txtSupAgingQuery"
        txtSupAgingQuery.Size = New Size(794, 96)
        txtSupAgingQuery.TabIndex = 0
        ' 
        ' pnlSupAgingAction
        ' 
        pnlSupAgingAction.Controls.Add(btnSupAgingExportData)
        pnlSupAgingAction.Controls.Add(btnSupAgingGetData)
        pnlSupAgingAction.Dock = DockStyle.Top
        pnlSupAgingAction.Location = New Point(0, 100)
        pnlSupAgingAction.Name = "pnlSupAgingAction"
        pnlSupAgingAction.Size = New Size(798, 58)
        pnlSupAgingAction.TabIndex = 1
        ' 
        ' btnSupAgingGetData
        ' 
        btnSupAgingGetData.Location = New Point(22, 15)
        btnSupAgingGetData.Name = "btnSupAgingGetData"
        btnSupAgingGetData.Size = New Size(94, 29)
        btnSupAgingGetData.TabIndex = 0
        btnSupAgingGetData.Text = "Get Data"
        ' 
        ' btnSupAgingExportData
        ' 
        btnSupAgingExportData.Location = New Point(168, 15)
        btnSupAgingExportData.Name = "btnSupAgingExportData"
        btnSupAgingExportData.Size = New Size(194, 29)
        btnSupAgingExportData.TabIndex = 1
        btnSupAgingExportData.Text = "Export Data (XML)"
        ' 
        ' grdSupAging
        ' 
        grdSupAging.Dock = DockStyle.Fill
        grdSupAging.EmbeddedNavigator.Buttons.Append.Visible = False
        grdSupAging.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        grdSupAging.EmbeddedNavigator.Buttons.Edit.Visible = False
        grdSupAging.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        grdSupAging.EmbeddedNavigator.Buttons.NextPage.Visible = False
        grdSupAging.EmbeddedNavigator.Buttons.PrevPage.Visible = False
        grdSupAging.EmbeddedNavigator.Buttons.Remove.Visible = False
        grdSupAging.Location = New Point(0, 158)
        grdSupAging.MainView = gvSupAging
        grdSupAging.Name = "grdSupAging"
        grdSupAging.Size = New Size(798, 261)
        grdSupAging.TabIndex = 2
        grdSupAging.UseEmbeddedNavigator = True
        grdSupAging.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvSupAging})
        ' 
        ' gvSupAging
        ' 
        gvSupAging.GridControl = grdSupAging
        gvSupAging.Name = "gvSupAging"
        gvSupAging.OptionsBehavior.ReadOnly = True
        gvSupAging.OptionsView.ColumnAutoWidth = False
        ' 
        ' txtConnectionString
        ' 
        txtConnectionString.Dock = DockStyle.Fill
        txtConnectionString.EditValue = "Data Source=.\SQLSERVER2022;Initial Catalog=GalsaRo_BraneVia_Hub;User ID=sa;Password=<password>;Connect Timeout=30000"
        txtConnectionString.Location = New Point(2, 28)
        txtConnectionString.Margin = New Padding(4)
        txtConnectionString.Name = "txtConnectionString"
        txtConnectionString.Properties.AdvancedModeOptions.Label = "GalsaRo DB Connection String"
        txtConnectionString.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        txtConnectionString.Size = New Size(796, 40)
        txtConnectionString.TabIndex = 1
        ' 
        ' btnTestConnect
        ' 
        btnTestConnect.Location = New Point(326, 76)
        btnTestConnect.Margin = New Padding(4)
        btnTestConnect.Name = "btnTestConnect"
        btnTestConnect.Size = New Size(136, 41)
        btnTestConnect.TabIndex = 2
        btnTestConnect.Text = "Test Connect"
        ' 
        ' pnlCusAging
        ' 
        pnlCusAging.Controls.Add(txtCusAgingQuery)
        pnlCusAging.Dock = DockStyle.Top
        pnlCusAging.Location = New Point(0, 0)
        pnlCusAging.Name = "pnlCusAging"
        pnlCusAging.Size = New Size(798, 100)
        pnlCusAging.TabIndex = 1
        ' 
        ' txtCusAgingQuery
        ' 
        txtCusAgingQuery.Dock = DockStyle.Fill
        txtCusAgingQuery.EditValue = "exec [pfims71780CusAgingListing] '', 'N', '', 'N', '', 'N', '', 'N', '', 'N', '2024-07-31', 'HQ', 'N', 'N', 'N', 0, 0, 30, 60, 90, 120, 150, 180, 210, 240, 270, 300, 330, 0, 'Y', 'N' " & vbCrLf
        txtCusAgingQuery.Location = New Point(2, 2)
        txtCusAgingQuery.Name = "txtCusAgingQuery"
        txtCusAgingQuery.Size = New Size(794, 96)
        txtCusAgingQuery.TabIndex = 0
        ' 
        ' pnlCusAgingAction
        ' 
        pnlCusAgingAction.Controls.Add(btnCusAgingExportData)
        pnlCusAgingAction.Controls.Add(btnCusAgingGetData)
        pnlCusAgingAction.Dock = DockStyle.Top
        pnlCusAgingAction.Location = New Point(0, 100)
        pnlCusAgingAction.Name = "pnlCusAgingAction"
        pnlCusAgingAction.Size = New Size(798, 58)
        pnlCusAgingAction.TabIndex = 2
        ' 
        ' btnCusAgingExportData
        ' 
        btnCusAgingExportData.Location = New Point(168, 15)
        btnCusAgingExportData.Name = "btnCusAgingExportData"
        btnCusAgingExportData.Size = New Size(194, 29)
        btnCusAgingExportData.TabIndex = 1
        btnCusAgingExportData.Text = "Export Data (XML)"
        ' 
        ' btnCusAgingGetData
        ' 
        btnCusAgingGetData.Location = New Point(22, 15)
        btnCusAgingGetData.Name = "btnCusAgingGetData"
        btnCusAgingGetData.Size = New Size(94, 29)
        btnCusAgingGetData.TabIndex = 0
        btnCusAgingGetData.Text = "Get Data"
        ' 
        ' grdCusAging
        ' 
        grdCusAging.Dock = DockStyle.Fill
        grdCusAging.EmbeddedNavigator.Buttons.Append.Visible = False
        grdCusAging.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        grdCusAging.EmbeddedNavigator.Buttons.Edit.Visible = False
        grdCusAging.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        grdCusAging.EmbeddedNavigator.Buttons.NextPage.Visible = False
        grdCusAging.EmbeddedNavigator.Buttons.PrevPage.Visible = False
        grdCusAging.EmbeddedNavigator.Buttons.Remove.Visible = False
        grdCusAging.Location = New Point(0, 158)
        grdCusAging.MainView = gvCusAging
        grdCusAging.Name = "grdCusAging"
        grdCusAging.Size = New Size(798, 261)
        grdCusAging.TabIndex = 3
        grdCusAging.UseEmbeddedNavigator = True
        grdCusAging.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvCusAging})
        ' 
        ' gvCusAging
        ' 
        gvCusAging.GridControl = grdCusAging
        gvCusAging.Name = "gvCusAging"
        gvCusAging.OptionsBehavior.ReadOnly = True
        gvCusAging.OptionsView.ColumnAutoWidth = False
        ' 
        ' AgingDataExportForm
        ' 
        AutoScaleDimensions = New SizeF(8F, 16F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(800, 580)
        Controls.Add(xtcDetail)
        Controls.Add(gcDBConnection)
        Name = "AgingDataExportForm"
        StartPosition = FormStartPosition.CenterScreen
        Text = "BraneVia Aging Data Export"
        WindowState = FormWindowState.Maximized
        CType(gcDBConnection, ComponentModel.ISupportInitialize).EndInit()
        gcDBConnection.ResumeLayout(False)
        CType(xtcDetail, ComponentModel.ISupportInitialize).EndInit()
        xtcDetail.ResumeLayout(False)
        xtpSupAging.ResumeLayout(False)
        xtpCusAging.ResumeLayout(False)
        CType(pnlSupAging, ComponentModel.ISupportInitialize).EndInit()
        pnlSupAging.ResumeLayout(False)
        CType(txtSupAgingQuery.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(pnlSupAgingAction, ComponentModel.ISupportInitialize).EndInit()
        pnlSupAgingAction.ResumeLayout(False)
        CType(grdSupAging, ComponentModel.ISupportInitialize).EndInit()
        CType(gvSupAging, ComponentModel.ISupportInitialize).EndInit()
        CType(txtConnectionString.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(pnlCusAging, ComponentModel.ISupportInitialize).EndInit()
        pnlCusAging.ResumeLayout(False)
        CType(txtCusAgingQuery.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(pnlCusAgingAction, ComponentModel.ISupportInitialize).EndInit()
        pnlCusAgingAction.ResumeLayout(False)
        CType(grdCusAging, ComponentModel.ISupportInitialize).EndInit()
        CType(gvCusAging, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents gcDBConnection As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xtcDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpSupAging As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpCusAging As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pnlSupAging As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtSupAgingQuery As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents pnlSupAgingAction As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnSupAgingGetData As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSupAgingExportData As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdSupAging As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvSupAging As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtConnectionString As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnTestConnect As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pnlCusAging As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtCusAgingQuery As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents pnlCusAgingAction As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnCusAgingExportData As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCusAgingGetData As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdCusAging As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvCusAging As DevExpress.XtraGrid.Views.Grid.GridView
End Class
