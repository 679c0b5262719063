' Small shared helpers: cboData (an item of a ComboBox bound by DisplayMember "GetText" / ValueMember
' "GetValue"), Connect_data (network check), and the client of the automatic timetabling service
' (API.API_NORDANOR).
Imports System.Net
Imports System.Net.NetworkInformation

''' <summary>A combo item: GetValue is the value, GetText the text shown.</summary>
Public Class cboData
    Private ReadOnly mValue As Object
    Private ReadOnly mText As String

    Public Sub New(value As Object, text As Object)
        mValue = value
        mText = If(text Is Nothing, "", text.ToString())
    End Sub

    Public ReadOnly Property GetValue As Object
        Get
            Return mValue
        End Get
    End Property

    Public ReadOnly Property GetText As String
        Get
            Return mText
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return mText
    End Function
End Class

Public Module Connect_data
    ''' <summary>True when a network interface other than loopback is up.</summary>
    Public Function IsConnectedNetwork() As Boolean
        Try
            If Not NetworkInterface.GetIsNetworkAvailable() Then Return False
            Return NetworkInterface.GetAllNetworkInterfaces().Any(
                Function(n) n.OperationalStatus = OperationalStatus.Up AndAlso n.NetworkInterfaceType <> NetworkInterfaceType.Loopback)
        Catch ex As NetworkInformationException
            Return False
        End Try
    End Function
End Module

Namespace API.API_NORDANOR

    ''' <summary>Reply of the timetabling service: Data is the id of the run whose result the program then shows.</summary>
    Public Class objOutPutXepTKB
        Public Property Data As String = ""
    End Class

    Public Module mdlCommonAPI_NORDANOR
        ''' <summary>POSTs the JSON body to url and returns the reply's body (UTF-8 text).</summary>
        Public Function CallApi_Post(url As String, json As String) As String
            Using wc As New WebClient()
                wc.Encoding = Text.Encoding.UTF8
                wc.Headers(HttpRequestHeader.ContentType) = "application/json; charset=utf-8"
                Return wc.UploadString(url, "POST", json)
            End Using
        End Function
    End Module

End Namespace
