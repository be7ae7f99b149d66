' Stand-in for Infragistics UltraWinGrid, UltraLabel and Appearance (not served): a grid on the
' WinForms DataGridView and a label on Label, with only the members that MZM calls. Layout and
' appearance settings are held; a colour is applied only where DataGridView has the same setting.

Namespace Infragistics.Win

    Public Enum UIElementBorderStyle
        None
    End Enum

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum GradientStyle
        Vertical
        BackwardDiagonal
    End Enum

    Public Enum HAlign
        Left
    End Enum

    Public Enum Alpha
        Opaque
        UseAlphaLevel
    End Enum

    Public Enum ImageBackgroundOrigin
        PaddingEdge
    End Enum

    Public Enum ImageBackgroundStyle
        Centered
    End Enum

    Public Class FontData
        Public Property BoldAsString As String
        Public Property Name As String
        Public Property SizeInPoints As Single
    End Class

    Public Class Appearance
        Public Property AlphaLevel As Short
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackGradientStyle As GradientStyle
        Public Property BorderColor As Color
        Public ReadOnly Property FontData As New FontData
        Public Property ForeColor As Color
        Public Property ImageAlpha As Alpha
        Public Property ImageBackground As Image
        Public Property ImageBackgroundAlpha As Alpha
        Public Property ImageBackgroundOrigin As ImageBackgroundOrigin
        Public Property ImageBackgroundStyle As ImageBackgroundStyle
        Public Property TextHAlign As HAlign
        Public Property ThemedElementAlpha As Alpha

        ''' <summary>Copies the set colours onto a DataGridView cell style.</summary>
        Friend Sub ApplyTo(ByVal style As DataGridViewCellStyle, ByVal selection As Boolean)
            If Not BackColor.IsEmpty AndAlso BackColor.A = 255 Then
                If selection Then style.SelectionBackColor = BackColor Else style.BackColor = BackColor
            End If
            If Not ForeColor.IsEmpty Then
                If selection Then style.SelectionForeColor = ForeColor Else style.ForeColor = ForeColor
            End If
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.Misc

    Public Class UltraLabel
        Inherits Label

        Private _appearance As Infragistics.Win.Appearance

        Public Property Appearance As Infragistics.Win.Appearance
            Get
                Return _appearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                _appearance = value
                ' Only BackColor and ImageBackground reach the Label here. ForeColor, FontData and
                ' TextHAlign of the appearance are kept but never drawn, unlike Infragistics,
                ' which draws them on the label.
                If Not value.BackColor.IsEmpty Then BackColor = value.BackColor
                If value.ImageBackground IsNot Nothing Then
                    BackgroundImage = value.ImageBackground
                    BackgroundImageLayout = ImageLayout.Center
                End If
            End Set
        End Property

        Public Property ImageTransparentColor As Color
        Public Property WrapText As Boolean = True
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinGrid

    Public Enum SelectType
        None
        [Single]
        SingleAutoDrag
    End Enum

    Public Enum AllowAddNew
        [Default]
        No
    End Enum

    Public Enum AllowColMoving
        NotAllowed
    End Enum

    Public Enum AllowColSizing
        Free
    End Enum

    Public Enum CellClickAction
        EditAndSelectText
    End Enum

    Public Enum ColumnAutoSizeMode
        AllRowsInBand
    End Enum

    Public Enum HeaderClickAction
        SortMulti
    End Enum

    Public Enum RowSizing
        Fixed
    End Enum

    Public Enum RowConnectorStyle
        None
    End Enum

    Public Enum ScrollBounds
        ScrollToLastItem
    End Enum

    Public Enum ScrollStyle
        Immediate
    End Enum

    Public Enum TabNavigation
        NextControl
    End Enum

    Public Enum ViewStyle
        SingleBand
    End Enum

    ''' <summary>
    ''' A grid over a bound DataTable. Rows are selected whole; cells are read and written
    ''' through the bound DataRow, so column keys are case-insensitive.
    ''' </summary>
    Public Class UltraGrid
        Inherits DataGridView

        Public ReadOnly Property DisplayLayout As UltraGridLayout
        Public Shadows ReadOnly Property Rows As RowsCollection
        Public ReadOnly Property Selected As SelectedItems

        Public Sub New()
            DisplayLayout = New UltraGridLayout(Me)
            Rows = New RowsCollection(Me)
            Selected = New SelectedItems(Me)
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = False
        End Sub

        ''' <summary>Shows the DataSource; no row is selected until the user picks one.</summary>
        Public Sub DataBind()
            ' Nothing is rebound here, unlike the Infragistics DataBind, which rebinds the grid to
            ' its DataSource. DataGridView follows its DataSource by itself, so this only clears
            ' the current cell and the selection.
            CurrentCell = Nothing
            ClearSelection()
        End Sub

        Friend Function GridRows() As DataGridViewRowCollection
            Return MyBase.Rows
        End Function
    End Class

    Public Class UltraGridLayout
        Private ReadOnly _grid As UltraGrid
        Private _appearance As Infragistics.Win.Appearance

        Friend Sub New(ByVal grid As UltraGrid)
            _grid = grid
            Override = New UltraGridOverride(grid)
        End Sub

        Public Property Appearance As Infragistics.Win.Appearance
            Get
                Return _appearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                _appearance = value
                value.ApplyTo(_grid.DefaultCellStyle, False)
            End Set
        End Property

        Public ReadOnly Property Bands(ByVal index As Integer) As UltraGridBand
            Get
                ' The index is ignored and each read makes a new band over the grid's own columns,
                ' where Infragistics returns the band at that index.
                Return New UltraGridBand(_grid)
            End Get
        End Property

        Public Property BorderStyle As Infragistics.Win.UIElementBorderStyle
        Public ReadOnly Property Override As UltraGridOverride
        Public Property RowConnectorColor As Color
        Public Property RowConnectorStyle As RowConnectorStyle
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property TabNavigation As TabNavigation
        Public Property ViewStyle As ViewStyle
    End Class

    Public Class UltraGridBand
        Private ReadOnly _grid As UltraGrid

        Friend Sub New(ByVal grid As UltraGrid)
            _grid = grid
        End Sub

        Public ReadOnly Property Columns(ByVal key As String) As DataGridViewColumn
            Get
                ' Gives a DataGridViewColumn, where Infragistics gives an UltraGridColumn, so any
                ' setting made on it is a DataGridView one.
                Return _grid.Columns(key)
            End Get
        End Property
    End Class

    Public Class UltraGridOverride
        Private ReadOnly _grid As UltraGrid
        Private _allowAddNew As AllowAddNew
        Private _allowDelete, _allowUpdate, _rowSelectors As Infragistics.Win.DefaultableBoolean
        Private _headerAppearance, _rowAlternateAppearance, _selectedRowAppearance As Infragistics.Win.Appearance
        Private _selectTypeRow As SelectType

        Friend Sub New(ByVal grid As UltraGrid)
            _grid = grid
        End Sub

        Public Property AllowAddNew As AllowAddNew
            Get
                Return _allowAddNew
            End Get
            Set(ByVal value As AllowAddNew)
                _allowAddNew = value
                _grid.AllowUserToAddRows = value <> AllowAddNew.No
            End Set
        End Property

        Public Property AllowDelete As Infragistics.Win.DefaultableBoolean
            Get
                Return _allowDelete
            End Get
            Set(ByVal value As Infragistics.Win.DefaultableBoolean)
                _allowDelete = value
                _grid.AllowUserToDeleteRows = value <> Infragistics.Win.DefaultableBoolean.False
            End Set
        End Property

        Public Property AllowUpdate As Infragistics.Win.DefaultableBoolean
            Get
                Return _allowUpdate
            End Get
            Set(ByVal value As Infragistics.Win.DefaultableBoolean)
                _allowUpdate = value
                _grid.ReadOnly = value = Infragistics.Win.DefaultableBoolean.False
            End Set
        End Property

        Public Property RowSelectors As Infragistics.Win.DefaultableBoolean
            Get
                Return _rowSelectors
            End Get
            Set(ByVal value As Infragistics.Win.DefaultableBoolean)
                _rowSelectors = value
                _grid.RowHeadersVisible = value <> Infragistics.Win.DefaultableBoolean.False
            End Set
        End Property

        ''' <summary>Single allows one selected row, SingleAutoDrag several.</summary>
        Public Property SelectTypeRow As SelectType
            Get
                Return _selectTypeRow
            End Get
            Set(ByVal value As SelectType)
                _selectTypeRow = value
                ' None still lets one row be selected here, while in Infragistics it allows no row
                ' selection. SingleAutoDrag turns on multi-select here, while in Infragistics it
                ' keeps selection to one row.
                _grid.MultiSelect = value = SelectType.SingleAutoDrag
            End Set
        End Property

        Public Property HeaderAppearance As Infragistics.Win.Appearance
            Get
                Return _headerAppearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                _headerAppearance = value
                _grid.EnableHeadersVisualStyles = False
                value.ApplyTo(_grid.ColumnHeadersDefaultCellStyle, False)
            End Set
        End Property

        Public Property RowAlternateAppearance As Infragistics.Win.Appearance
            Get
                Return _rowAlternateAppearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                _rowAlternateAppearance = value
                value.ApplyTo(_grid.AlternatingRowsDefaultCellStyle, False)
            End Set
        End Property

        Public Property SelectedRowAppearance As Infragistics.Win.Appearance
            Get
                Return _selectedRowAppearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                _selectedRowAppearance = value
                value.ApplyTo(_grid.DefaultCellStyle, True)
            End Set
        End Property

        Public Property AllowColMoving As AllowColMoving
        Public Property AllowColSizing As AllowColSizing
        Public Property AllowRowFiltering As Infragistics.Win.DefaultableBoolean
        Public Property CardAreaAppearance As Infragistics.Win.Appearance
        Public Property CellClickAction As CellClickAction
        Public Property ColumnAutoSizeMode As ColumnAutoSizeMode
        Public Property HeaderClickAction As HeaderClickAction
        Public Property RowSelectorAppearance As Infragistics.Win.Appearance
        Public Property RowSizing As RowSizing
        Public Property SelectTypeCell As SelectType
        Public Property SelectTypeCol As SelectType
    End Class

    Public Class RowsCollection
        Private ReadOnly _grid As UltraGrid

        Friend Sub New(ByVal grid As UltraGrid)
            _grid = grid
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                ' Counts the rows of the DataGridView, and that count includes the new-row
                ' placeholder whenever AllowUserToAddRows is on. Infragistics counts only data
                ' rows.
                Return _grid.GridRows().Count
            End Get
        End Property

        Public ReadOnly Property All As UltraGridRow()
            Get
                Dim list As New List(Of UltraGridRow)
                For Each row As DataGridViewRow In _grid.GridRows()
                    list.Add(New UltraGridRow(row))
                Next
                Return list.ToArray()
            End Get
        End Property
    End Class

    Public Class SelectedItems
        Public ReadOnly Property Rows As SelectedRowsCollection

        Friend Sub New(ByVal grid As UltraGrid)
            Rows = New SelectedRowsCollection(grid)
        End Sub
    End Class

    ''' <summary>The selected rows in grid order.</summary>
    Public Class SelectedRowsCollection
        Private ReadOnly _grid As UltraGrid

        Friend Sub New(ByVal grid As UltraGrid)
            _grid = grid
        End Sub

        Private Function List() As List(Of UltraGridRow)
            Dim rows As New List(Of UltraGridRow)
            For Each row As DataGridViewRow In _grid.GridRows()
                If row.Selected Then rows.Add(New UltraGridRow(row))
            Next
            Return rows
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return List().Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridRow
            Get
                Return List()(index)
            End Get
        End Property

        Public Sub AddRange(ByVal rows As UltraGridRow())
            For Each row As UltraGridRow In rows
                row.GridRow.Selected = True
            Next
        End Sub
    End Class

    Public Class UltraGridRow
        Friend ReadOnly GridRow As DataGridViewRow

        Friend Sub New(ByVal row As DataGridViewRow)
            GridRow = row
        End Sub

        Private ReadOnly Property DataRow As DataRow
            Get
                Return CType(GridRow.DataBoundItem, DataRowView).Row
            End Get
        End Property

        Public ReadOnly Property Cells(ByVal key As String) As UltraGridCell
            Get
                Return New UltraGridCell(DataRow, key)
            End Get
        End Property

        ''' <summary>Removes the row from its DataTable, and so from the grid and the selection.</summary>
        Public Sub Delete(ByVal displayPrompt As Boolean)
            ' The displayPrompt argument is ignored, so no confirmation is shown, unlike
            ' Infragistics, which prompts when it is True.
            DataRow.Table.Rows.Remove(DataRow)
        End Sub
    End Class

    Public Class UltraGridCell
        Private ReadOnly _row As DataRow
        Private ReadOnly _key As String

        Friend Sub New(ByVal row As DataRow, ByVal key As String)
            _row = row
            _key = key
        End Sub

        Public Property Value As Object
            Get
                Return _row(_key)
            End Get
            Set(ByVal value As Object)
                _row(_key) = value
            End Set
        End Property
    End Class

End Namespace
