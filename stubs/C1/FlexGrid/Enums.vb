' Stands in for the enumerations of C1.Win.C1FlexGrid that the timetable grids (frmTKB_*, frmLich_*, ...) set:
' merging, resizing, sorting, alignment, borders, selection and drop modes.
Namespace C1.Win.C1FlexGrid

    Public Enum AllowMergingEnum
        None
        Free
        RestrictRows
        RestrictCols
        RestrictAll
        FixedOnly
        Spill
        Nodes
        Custom
    End Enum

    Public Enum AllowResizingEnum
        None
        Columns
        Rows
        Both
        ColumnsUniform
        RowsUniform
        BothUniform
    End Enum

    Public Enum AllowSortingEnum
        None
        SingleColumn
        MultiColumn
    End Enum

    Public Enum AllowFreezingEnum
        None
        Columns
        Rows
        Both
    End Enum

    Public Enum AllowDraggingEnum
        None
        Columns
        Rows
        Both
    End Enum

    Public Enum DropModeEnum
        None
        Manual
    End Enum

    Public Enum DrawModeEnum
        Normal
        OwnerDraw
    End Enum

    Public Enum AutoSearchEnum
        None
        FromTop
        FromCursor
    End Enum

    Public Enum SelectionModeEnum
        [Default]
        Cell
        CellRange
        Row
        RowRange
        Column
        ColumnRange
        ListBox
        MultiRange
    End Enum

    Public Enum TextAlignEnum
        LeftTop
        LeftCenter
        LeftBottom
        CenterTop
        CenterCenter
        CenterBottom
        RightTop
        RightCenter
        RightBottom
        GeneralTop
        GeneralCenter
        GeneralBottom
    End Enum

    Public Enum ImageAlignEnum
        LeftTop
        LeftCenter
        LeftBottom
        CenterTop
        CenterCenter
        CenterBottom
        RightTop
        RightCenter
        RightBottom
        Scale
        Stretch
        Tile
        Hide
        TileStretch
    End Enum

    Public Enum BorderStyleEnum
        None
        Flat
        [Double]
        Raised
        Inset
        Groove
        Fillet
        Dotted
    End Enum

    Public Enum BorderDirEnum
        Both
        Horizontal
        Vertical
    End Enum

    ''' <summary>
    ''' Only some of C1FlexGrid's hit-test kinds are here. The edit-button, outline and freeze-bar
    ''' kinds are missing, so code that compares a HitTest result's Type sees only these.
    ''' </summary>
    Public Enum HitTestTypeEnum
        None
        Cell
        ColumnHeader
        RowHeader
        ColumnResize
        RowResize
        Checkbox
    End Enum

    Namespace Util.BaseControls
        Public Enum BorderStyleEnum
            None
            FixedSingle
            Fixed3D
            Light3D
            XpThemes
        End Enum
    End Namespace

End Namespace
