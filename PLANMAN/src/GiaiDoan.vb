''' <summary>
''' Holds an integer Tu_tuan, a string Den_tuan and a Text label, all filled by the constructor and
''' changeable afterwards through plain read-write properties.
''' </summary>
Public Class GiaiDoan
    Private mTu_Tuan As Integer
    Private mDen_tuan As String
    Private mText As String

    Sub New(Tu_tuan As Integer, Den_tuan As Integer, Text As String)
        Me.Tu_tuan = Tu_tuan
        ' Den_tuan is stored as text, so the integer argument passes through CStr, turning 12 into
        ' "12"; later sets may hold any string.
        Me.Den_tuan = CStr(Den_tuan)
        Me.Text = Text
    End Sub

    Public Property Tu_tuan As Integer
        Get
            Return mTu_Tuan
        End Get
        Set(value As Integer)
            mTu_Tuan = value
        End Set
    End Property

    Public Property Den_tuan As String
        Get
            Return mDen_tuan
        End Get
        Set(value As String)
            mDen_tuan = value
        End Set
    End Property

    Public Property Text As String
        Get
            Return mText
        End Get
        Set(value As String)
            mText = value
        End Set
    End Property
End Class
