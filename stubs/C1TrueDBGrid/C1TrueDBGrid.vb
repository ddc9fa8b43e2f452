' Stand-in for the outside grid C1.Win.C1TrueDBGrid, built on DataGridView, with only the members
' that frmPrebaciCloud and its designer use: the look settings are kept and otherwise left to
' DataGridView; SetDataBinding, Columns(name).ValueItems as a check box, Col and the events
' Change and RowColChange work.
Imports System.Drawing.Printing

Namespace C1.Win.C1TrueDBGrid
Public Enum RowSizingEnum
    None
End Enum
Public Enum MarqueeEnum
    SolidCellBorder
End Enum
Public Enum LineStyleEnum
    [Single]
End Enum
Public Enum PresentationEnum
    Normal
    CheckBox
End Enum

Public Class Style
End Class

Public Class GridLines
    Public Property Color As Color
    Public Property Style As LineStyleEnum
End Class

Public Class PreviewInfo
    Public Property Location As Point
    Public Property Size As Size
    Public Property ZoomFactor As Integer
End Class

Public Class PrintInfo
    Public Property PageSettings As PageSettings
    Public Property ShowOptionsDialog As Boolean
End Class

Public Class ValueItem
    Public Property Value As Object
    Public Property DisplayValue As Object
    Public Sub New(ByVal value As Object, ByVal displayValue As Object)
        Me.Value = value
        Me.DisplayValue = displayValue
    End Sub
End Class

Public Class ValueItems
    Friend Column As C1DataColumn
    Public Property Translate As Boolean
    Public Property CycleOnClick As Boolean
    Public ReadOnly Property Values As New System.ComponentModel.BindingList(Of ValueItem)

    Public Sub New()
        AddHandler Values.ListChanged, Sub() If _presentation = PresentationEnum.CheckBox Then Column.Grid.PostaviCheckBox(Column)
    End Sub

    ''' <summary>
    ''' A check box presentation swaps the bound column for a check box column whose checked and
    ''' unchecked values are the values of the items displayed as True and False, as they are added.
    ''' </summary>
    Public Property Presentation As PresentationEnum
        Get
            Return _presentation
        End Get
        Set(ByVal value As PresentationEnum)
            _presentation = value
            If value = PresentationEnum.CheckBox Then Column.Grid.PostaviCheckBox(Column)
        End Set
    End Property
    Private _presentation As PresentationEnum
End Class

Public Class C1DataColumn
    Friend Grid As C1TrueDBGrid
    Public Property DataField As String
    Public ReadOnly Property ValueItems As New ValueItems
End Class

Public Class C1DataColumnCollection
    Private ReadOnly grid As C1TrueDBGrid
    Private ReadOnly stupci As New Dictionary(Of String, C1DataColumn)
    Friend Sub New(ByVal grid As C1TrueDBGrid)
        Me.grid = grid
    End Sub

    Default Public ReadOnly Property Item(ByVal name As String) As C1DataColumn
        Get
            If Not stupci.ContainsKey(name) Then
                Dim c As New C1DataColumn With {.Grid = grid, .DataField = name}
                c.ValueItems.Column = c
                stupci(name) = c
            End If
            Return stupci(name)
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As C1DataColumn
        Get
            Return Item(grid.DataGridColumns(index).DataPropertyName)
        End Get
    End Property
End Class

Public Class RowColChangeEventArgs
    Inherits EventArgs
End Class

Public Class C1TrueDBGrid
    Inherits System.Windows.Forms.DataGridView

    Public Event Change As EventHandler
    Public Event RowColChange As EventHandler(Of RowColChangeEventArgs)

    Public Property AllowColSelect As Boolean
    Public Property AllowRowSelect As Boolean
    Public Property AllowRowSizing As RowSizingEnum
    Public Property AllowSort As Boolean
    ''' <summary>
    ''' The look and layout settings from here to RowHeight are only stored in this stub and change
    ''' nothing on screen, unlike C1TrueDBGrid, which draws the grid with them.
    ''' </summary>
    Public Property CaptionHeight As Integer
    Public Property CaptionStyle As Style
    Public Property CollapseColor As Color
    Public Property EditorStyle As Style
    Public Property EmptyRows As Boolean
    Public Property EvenRowStyle As Style
    Public Property ExpandColor As Color
    Public Property ExtendRightColumn As Boolean
    Public Property FilterBarStyle As Style
    Public Property FooterStyle As Style
    Public Property GroupByCaption As String
    Public Property GroupStyle As Style
    Public Property HeadingStyle As Style
    Public Property HighLightRowStyle As Style
    Public ReadOnly Property Images As New List(Of Image)
    Public Property InactiveStyle As Style
    Public Property MarqueeStyle As MarqueeEnum
    Public Property OddRowStyle As Style
    Public ReadOnly Property PreviewInfo As New PreviewInfo
    Public ReadOnly Property PrintInfo As New PrintInfo
    Public Property RecordSelectorStyle As Style
    Public Property RecordSelectorWidth As Integer
    Public ReadOnly Property RowDivider As New GridLines
    Public Property RowHeight As Integer
    Public Property RowSubDividerColor As Color
    Public Property SelectedStyle As Style
    Public Property Style As Style
    Public Property PropBag As String

    Public Shadows ReadOnly Property Columns As C1DataColumnCollection

    Public Sub New()
        Columns = New C1DataColumnCollection(Me)
    End Sub

    Friend ReadOnly Property DataGridColumns As DataGridViewColumnCollection
        Get
            Return MyBase.Columns
        End Get
    End Property

    ''' <summary>
    ''' This stub ignores holdFields, unlike C1TrueDBGrid, where True keeps the columns already laid
    ''' out instead of building new ones from the data source.
    ''' </summary>
    Public Sub SetDataBinding(ByVal dataSource As Object, ByVal dataMember As String, ByVal holdFields As Boolean)
        Me.DataMember = dataMember
        Me.DataSource = dataSource
    End Sub

    ''' <summary>
    ''' In this stub Col can only be read, while C1TrueDBGrid also lets it be set to move the
    ''' current cell to another column.
    ''' </summary>
    Public ReadOnly Property Col As Integer
        Get
            Return If(CurrentCell Is Nothing, -1, CurrentCell.ColumnIndex)
        End Get
    End Property

    Friend Sub PostaviCheckBox(ByVal column As C1DataColumn)
        Dim stupac = TryCast(MyBase.Columns(column.DataField), DataGridViewCheckBoxColumn)
        If stupac Is Nothing Then
            Dim stari = MyBase.Columns(column.DataField)
            stupac = New DataGridViewCheckBoxColumn With {.Name = stari.Name, .DataPropertyName = column.DataField, .HeaderText = stari.HeaderText}
            Dim index = stari.Index
            MyBase.Columns.RemoveAt(index)
            MyBase.Columns.Insert(index, stupac)
        End If
        For Each v In column.ValueItems.Values
            If Equals(v.DisplayValue, True) Then stupac.TrueValue = v.Value Else stupac.FalseValue = v.Value
        Next
    End Sub

    Protected Overrides Sub OnCurrentCellDirtyStateChanged(ByVal e As EventArgs)
        MyBase.OnCurrentCellDirtyStateChanged(e)
        If IsCurrentCellDirty AndAlso TypeOf CurrentCell Is DataGridViewCheckBoxCell Then CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
        MyBase.OnCellValueChanged(e)
        If e.RowIndex >= 0 Then RaiseEvent Change(Me, EventArgs.Empty)
    End Sub

    Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
        MyBase.OnCurrentCellChanged(e)
        RaiseEvent RowColChange(Me, New RowColChangeEventArgs)
    End Sub
End Class
End Namespace
