' Stands in for DevExpress.Export.ExportType, which the program gives to XlsxExportOptionsEx.ExportType
' (WYSIWYG: export what the control shows rather than its data layout).
Namespace DevExpress.Export

    Public Enum ExportType
        [Default]
        DataAware
        WYSIWYG
    End Enum

End Namespace
