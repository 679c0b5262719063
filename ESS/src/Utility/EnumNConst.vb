' Timetable constants: EnumNConst (global, so that its members read unqualified as the callers write them)
' and ESS.EnumNConst_TC (credit-system enums).
Public Module EnumNConst

    ''' <summary>Days as Su_kienModel.Thu numbers them (0 = Monday).</summary>
    Public Enum eTHU
        THU_HAI = 0
        THU_BA = 1
        THU_TU = 2
        THU_NAM = 3
        THU_SAU = 4
        THU_BAY = 5
        CHU_NHAT = 6
    End Enum

    ''' <summary>Shifts; the name is the code that the Ca_hoc columns hold (Sáng, Chiều, Tối).</summary>
    Public Enum eCA_HOC
        S = 0
        C = 1
        T = 2
    End Enum

    ''' <summary>How two sessions relate when one is checked against another.</summary>
    Public Enum eLOAI_TRUNG_SU_KIEN
        SU_KIEN_TRUOC = 0
        SU_KIEN_SAU = 1
        SU_KIEN_CUNG_MON = 2
        SU_KIEN_CUNG_NHOM_LOP = 3
        SU_KIEN_CHUNG_CUNG_NHOM_LOP = 4
    End Enum

    Public Enum REPORT_TYPE
        THEO_LOP = 0
        THEO_GIAOVIEN = 1
        THEO_PHONG = 2
        THEO_SUKIEN = 3
    End Enum

    ''' <summary>A cell of a timetable grid.</summary>
    Public Class my_Cell
        Public Property Row As Integer
        Public Property Col As Integer
        Public Property Selected As Boolean

        Public Sub New()
            Row = -1
            Col = -1
        End Sub

        Public Sub New(row As Integer, col As Integer, Optional selected As Boolean = False)
            Me.Row = row
            Me.Col = col
            Me.Selected = selected
        End Sub
    End Class

    ''' <summary>Periods in one shift (year-plan and credit timetables), periods in a day, first and last
    ''' teaching day (eTHU numbering) and the number of teaching days. Doc_tham_so_he_thong reads them from
    ''' dmThamSoHeThong; until then they hold the usual week.</summary>
    Public So_tiet_ca_NC As Integer = 5
    Public So_tiet_ca_TC As Integer = 5
    Public Ngay_tuan As Integer = 6
    Public So_tiet_ngay As Integer = 15
    Public Thu_bat_dau As Integer = eTHU.THU_HAI
    Public Thu_ket_thuc As Integer = eTHU.THU_BAY

    ''' <summary>Reads the timetable parameters (ID_tham_so So_tiet_ca_NC, So_tiet_ngay, Thu_bat_dau,
    ''' Thu_ket_thuc) of dmThamSoHeThong; a parameter that is missing or not a number keeps its value.</summary>
    Public Sub Doc_tham_so_he_thong()
        Dim dt As DataTable = ESSConnect.Connect.SelectTable(
            "SELECT ID_tham_so, Gia_tri FROM dmThamSoHeThong WHERE ID_tham_so IN ('So_tiet_ca_NC','So_tiet_ca_TC','So_tiet_ngay','Thu_bat_dau','Thu_ket_thuc')")
        For Each r As DataRow In dt.Rows
            Dim v As Integer
            If Not Integer.TryParse(r("Gia_tri").ToString().Trim(), v) Then Continue For
            Select Case r("ID_tham_so").ToString().Trim().ToUpperInvariant()
                Case "SO_TIET_CA_NC" : If v > 0 Then So_tiet_ca_NC = v
                Case "SO_TIET_CA_TC" : If v > 0 Then So_tiet_ca_TC = v
                Case "SO_TIET_NGAY" : If v > 0 Then So_tiet_ngay = v
                Case "THU_BAT_DAU" : If v >= eTHU.THU_HAI AndAlso v <= eTHU.CHU_NHAT Then Thu_bat_dau = v
                Case "THU_KET_THUC" : If v >= eTHU.THU_HAI AndAlso v <= eTHU.CHU_NHAT Then Thu_ket_thuc = v
            End Select
        Next
        If Thu_ket_thuc >= Thu_bat_dau Then Ngay_tuan = Thu_ket_thuc - Thu_bat_dau + 1
    End Sub

End Module

Namespace ESS
    Public Module EnumNConst_TC
        ''' <summary>Day of a credit-class session; eCHUA_XET = not placed yet.</summary>
        Public Enum eTHU
            eCHUA_XET = -1
            THU_HAI = 0
            THU_BA = 1
            THU_TU = 2
            THU_NAM = 3
            THU_SAU = 4
            THU_BAY = 5
            CHU_NHAT = 6
        End Enum

        ''' <summary>Kind of period (dmLoaiTiet): lecture, practice; Tat_ca = any, Muc_giang_day = by teaching level.</summary>
        Public Enum eLOAI_TIET
            Tat_ca = -1
            LT = 0
            eCO_TC = 2
            Muc_giang_day = 3
        End Enum

        ''' <summary>Owner of an "other" event: a class, an extra-curricular class event, a room.</summary>
        Public Enum eLOAI_SK
            LOPSH = 0
            NGOAI_KHOA_LOP = 1
            PHONG = 2
        End Enum
    End Module
End Namespace
