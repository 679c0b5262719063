' Vietnamese texts of the DevExpress grids (set as GridLocalizer.Active by the screens that want them).
Imports DevExpress.XtraGrid.Localization

''' <summary>
''' Supplies Vietnamese texts for the grid's find panel, column and group-panel menus, group panel,
''' new-row line, filter panel and footer menu; it takes effect only once an instance is set as
''' GridLocalizer.Active.
''' </summary>
Public Class VietNameseGridView
    Inherits GridLocalizer

    ''' <summary>
    ''' The grid asks for each text by id; the ids listed below get a fixed Vietnamese string.
    ''' </summary>
    Public Overrides Function GetLocalizedString(id As GridStringId) As String
        Select Case id
            Case GridStringId.FindControlFindButton : Return "Tìm"
            Case GridStringId.FindControlClearButton : Return "Xóa"
            Case GridStringId.MenuColumnSortAscending : Return "Sắp xếp tăng dần"
            Case GridStringId.MenuColumnSortDescending : Return "Sắp xếp giảm dần"
            Case GridStringId.MenuColumnClearSorting : Return "Bỏ sắp xếp"
            Case GridStringId.MenuColumnGroup : Return "Nhóm theo cột này"
            Case GridStringId.MenuColumnUnGroup : Return "Bỏ nhóm"
            Case GridStringId.MenuColumnBestFit : Return "Vừa khít cột"
            Case GridStringId.MenuColumnFilterEditor : Return "Sửa bộ lọc"
            Case GridStringId.MenuColumnAutoFilterRowShow : Return "Hiện dòng lọc"
            Case GridStringId.MenuColumnAutoFilterRowHide : Return "Ẩn dòng lọc"
            Case GridStringId.MenuColumnFindFilterShow : Return "Hiện ô tìm kiếm"
            Case GridStringId.MenuColumnFindFilterHide : Return "Ẩn ô tìm kiếm"
            Case GridStringId.MenuGroupPanelShow : Return "Hiện vùng nhóm"
            Case GridStringId.MenuGroupPanelHide : Return "Ẩn vùng nhóm"
            Case GridStringId.MenuGroupPanelFullExpand : Return "Mở rộng tất cả"
            Case GridStringId.MenuGroupPanelFullCollapse : Return "Thu gọn tất cả"
            Case GridStringId.MenuGroupPanelClearGrouping : Return "Bỏ tất cả nhóm"
            Case GridStringId.GridGroupPanelText : Return "Kéo tiêu đề cột vào đây để nhóm theo cột đó"
            Case GridStringId.GridNewRowText : Return "Nhấn vào đây để thêm dòng mới"
            ' The filter panel's customize button uses the same text as the filter editor menu
            ' item.
            Case GridStringId.FilterPanelCustomizeButton : Return "Sửa bộ lọc"
            Case GridStringId.MenuColumnColumnCustomization : Return "Chọn cột hiển thị"
            Case GridStringId.MenuColumnRemoveColumn : Return "Ẩn cột này"
            Case GridStringId.MenuFooterSum : Return "Tổng"
            Case GridStringId.MenuFooterCount : Return "Đếm"
            Case GridStringId.MenuFooterNone : Return "Không"
        End Select
        ' Any id not listed falls back to the base localizer, so those texts keep their default
        ' language.
        Return MyBase.GetLocalizedString(id)
    End Function
End Class
