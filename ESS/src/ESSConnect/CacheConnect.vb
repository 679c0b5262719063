Imports System.Collections.Concurrent

Namespace ESSConnect

    ''' <summary>Keeps the tables that Connect read with caching on, each until its expiry.</summary>
    Public Class CacheConnect

        ''' <summary>How long a cached read is kept, in seconds (callers also pass plain numbers: 300, 5 * 60).</summary>
        Public Enum CacheExpiryTime As Integer
            None = 0
            NoCache = 0
            _0_Second = 0
            CacheTemporary = 30
            VeryShort = 30
            Fast = 30
            FrequentUpdate = 30
            [Short] = 60
            ShortTime = 60
            CacheShortTime = 60
            Low = 60
            ExpiryTime_60 = 60
            In1Minutes5 = 65
            FiveMinutes = 300
            _5Minutes = 300
            _5_minutes = 300
            _05_minutes = 300
            minutes_05 = 300
            Minute5 = 300
            Expiry05minutes = 300
            Second5Minutes = 300
            Second_05_Min = 300
            seconds_300 = 300
            _300s = 300
            C300Second = 300
            CacheIn5Minutes = 300
            TimeFive = 300
            [Default] = 300
            ExpiryDefault = 300
            Normal = 300
            Medium = 300
            Mid = 300
            [Custom] = 300
            TenMinutes = 600
            HalfHour = 1800
            OneHour = 3600
            [Long] = 3600
            LongTime = 3600
            LongCacheExpiry = 3600
            VeryLong = 86400
            [Static] = 86400
            Sate = 86400
            AfterLoginState = 86400
            Week = 604800
        End Enum

        Private Class Entry
            Public Table As DataTable
            Public Expires As DateTime
        End Class

        Private Shared ReadOnly _items As New ConcurrentDictionary(Of String, Entry)(StringComparer.Ordinal)

        ''' <summary>A copy of the cached table under key, or Nothing when absent or expired.</summary>
        Friend Shared Function GetTable(key As String) As DataTable
            Dim e As Entry = Nothing
            If Not _items.TryGetValue(key, e) Then Return Nothing
            If e.Expires <= DateTime.Now Then
                _items.TryRemove(key, e)
                Return Nothing
            End If
            Return e.Table.Copy()
        End Function

        Friend Shared Sub PutTable(key As String, table As DataTable, expiry As CacheExpiryTime)
            If expiry <= 0 OrElse table Is Nothing Then Return
            _items(key) = New Entry With {.Table = table.Copy(), .Expires = DateTime.Now.AddSeconds(expiry)}
        End Sub

        ''' <summary>Drops every cached read whose key (the SQL text) contains the given text, e.g. a table name.</summary>
        Public Shared Sub ClearCacheContainKey(key As String)
            For Each k In _items.Keys.ToList()
                If k.IndexOf(key, StringComparison.OrdinalIgnoreCase) >= 0 Then
                    Dim e As Entry = Nothing
                    _items.TryRemove(k, e)
                End If
            Next
        End Sub

        ''' <summary>Drops every cached read.</summary>
        Public Shared Sub ClearCache()
            _items.Clear()
        End Sub

    End Class

End Namespace
