' Stand-in for the DevExpress WinForms controls, which no registry here serves: only the members
' that AgingDataExportForm uses, each built on the matching Windows Forms control.
Namespace Utils
    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum
End Namespace

Namespace XtraEditors
    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
    End Class

    Public Class AdvancedModeOptions
        Public Property Label As String
    End Class

    Public Class TextEditProperties
        Implements ISupportInitialize
        Public ReadOnly Property AdvancedModeOptions As New AdvancedModeOptions
        Public Property UseAdvancedMode As Utils.DefaultBoolean = Utils.DefaultBoolean.Default
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class TextEdit
        Inherits TextBox
        Public ReadOnly Property Properties As New TextEditProperties
        ''' <summary>
        ''' EditValue here always reads back the control's text, so a value set as Nothing reads
        ''' back as an empty string; in DevExpress, EditValue keeps null and other objects as they
        ''' were set.
        ''' </summary>
        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            Multiline = True
            ScrollBars = ScrollBars.Vertical
        End Sub
    End Class
End Namespace

Namespace XtraTab
    Public Class XtraTabPage
        Inherits TabPage
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Public Property SelectedTabPage As XtraTabPage
            Get
                Return SelectedTab
            End Get
            Set(value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace XtraGrid
    Public Class NavigatorButton
        Public Property Visible As Boolean = True
    End Class

    Public Class NavigatorButtons
        Public ReadOnly Append, CancelEdit, Edit, EndEdit, NextPage, PrevPage, Remove As New NavigatorButton
    End Class

    Public Class EmbeddedNavigator
        Public ReadOnly Property Buttons As New NavigatorButtons
    End Class

    ' The grid itself; its MainView decides how the rows of DataSource are shown.
    Public Class GridControl
        Inherits DataGridView
        Public Property MainView As Views.Base.BaseView
        Public ReadOnly Property ViewCollection As New List(Of Views.Base.BaseView)
        ''' <summary>
        ''' Neither UseEmbeddedNavigator nor the navigator's button flags draw anything in this
        ''' stub, unlike DevExpress, where setting it to true shows a navigator bar under the grid.
        ''' </summary>
        Public Property UseEmbeddedNavigator As Boolean
        Public ReadOnly Property EmbeddedNavigator As New EmbeddedNavigator
        Public Sub New()
            ' Columns never appear here by themselves, so PopulateColumns must build them; a
            ' DevExpress GridView with no columns creates one for each field of its data source by
            ' default.
            AutoGenerateColumns = False
        End Sub
    End Class

    Namespace Views.Base
        Public Class BaseView
            Inherits Component
            Implements ISupportInitialize
            Public Property GridControl As GridControl
            Public Property Name As String
            Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            End Sub
            Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            End Sub
        End Class
    End Namespace

    Namespace Views.Grid
        Public Class OptionsBehavior
            Public Property [ReadOnly] As Boolean
        End Class

        Public Class OptionsView
            Public Property ColumnAutoWidth As Boolean = True
        End Class

        Public Class GridView
            Inherits Base.BaseView
            Public ReadOnly Property OptionsBehavior As New OptionsBehavior
            Public ReadOnly Property OptionsView As New OptionsView
            ' Applies the options to the grid once the designer has set them.
            Public Overrides Sub EndInit()
                GridControl.ReadOnly = OptionsBehavior.ReadOnly
                GridControl.AllowUserToAddRows = Not OptionsBehavior.ReadOnly
                GridControl.AllowUserToDeleteRows = Not OptionsBehavior.ReadOnly
                GridControl.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            End Sub
            ' One column for each field of the grid's data source.
            Public Sub PopulateColumns()
                GridControl.Columns.Clear()
                For Each field As PropertyDescriptor In ListBindingHelper.GetListItemProperties(GridControl.DataSource)
                    GridControl.Columns.Add(New DataGridViewTextBoxColumn With {.Name = field.Name, .HeaderText = field.DisplayName, .DataPropertyName = field.Name})
                Next
            End Sub
        End Class
    End Namespace
End Namespace
