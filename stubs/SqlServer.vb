' Stand-in for SQL Server: answers the TDS protocol on 127.0.0.1:1433 (PRELOGIN without encryption,
' LOGIN7 with a SQL login, whose password it does not check, and SQL batches) and runs each batch on
' SQLite, on the database AdventureWorks2000 loaded at start from AdventureWorks2000.sql. Integer
' columns are sent as int, all other columns as nvarchar; SQLite's errors as ERROR tokens.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports Microsoft.Data.Sqlite

''' <summary>
''' Any LOGIN7 is acknowledged with only LOGINACK and DONE, ignoring the user name and the database
''' the login names, whereas SQL Server also sends ENVCHANGE tokens for database, language and
''' packet size and rejects an unknown login or database.
''' </summary>
Module SqlServer

    Private ReadOnly _datenbank As New SqliteConnection("Data Source=:memory:")

    Public Sub Starte(skript As String)
        _datenbank.Open()
        Using befehl = _datenbank.CreateCommand()
            befehl.CommandText = File.ReadAllText(skript)
            befehl.ExecuteNonQuery()
        End Using
        Dim listener As New TcpListener(IPAddress.Loopback, 1433)
        listener.Start()
        Task.Run(Sub()
                     Do
                         Dim client = listener.AcceptTcpClient()
                         Task.Run(Sub() Bediene(client))
                     Loop
                 End Sub)
    End Sub

    Private Sub Bediene(client As TcpClient)
        Using client
            Dim strom = client.GetStream()
            Try
                Do
                    Dim typ As Byte
                    Dim daten = LiesNachricht(strom, typ)
                    ' Only PRELOGIN, LOGIN7 and SQL batch messages are answered; any other
                    ' message, such as an RPC request or an attention, gets no reply here, while
                    ' SQL Server answers them.
                    Select Case typ
                        Case &H12 ' PRELOGIN: version 15.0.2000, encryption not supported
                            Sende(strom, {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 15, 0, 7, &HD0, 0, 0, 2})
                        Case &H10 ' LOGIN7: LOGINACK for TDS 7.4, DONE
                            Dim antwort As New BinaryWriter(New MemoryStream())
                            antwort.Write(CByte(&HAD))
                            antwort.Write(CUShort(10 + 2 * "SQLite".Length))
                            antwort.Write(New Byte() {1, &H74, 0, 0, 4})
                            SchreibeText(antwort, "SQLite", False)
                            antwort.Write(New Byte() {15, 0, 7, &HD0})
                            SchreibeDone(antwort, 0, 0)
                            Sende(strom, CType(antwort.BaseStream, MemoryStream).ToArray())
                        Case &H1 ' SQL batch: ALL_HEADERS, then the statement in UTF-16
                            Dim kopflaenge = BitConverter.ToInt32(daten, 0)
                            Sende(strom, FuehreAus(Encoding.Unicode.GetString(daten, kopflaenge, daten.Length - kopflaenge)))
                    End Select
                Loop
            Catch ex As IOException
                ' The client closed the connection.
            End Try
        End Using
    End Sub

    ' Reads the packets of one message up to the one marked end of message.
    Private Function LiesNachricht(strom As Stream, ByRef typ As Byte) As Byte()
        Dim daten As New MemoryStream()
        Dim kopf(7) As Byte
        Do
            strom.ReadExactly(kopf)
            typ = kopf(0)
            Dim inhalt(kopf(2) * 256 + kopf(3) - 9) As Byte
            strom.ReadExactly(inhalt)
            daten.Write(inhalt)
        Loop Until (kopf(1) And 1) = 1
        Return daten.ToArray()
    End Function

    ' Sends a reply in packets of at most 4096 bytes, the last marked end of message.
    Private Sub Sende(strom As Stream, daten As Byte())
        Dim position = 0
        Dim nummer As Byte = 1
        Do
            Dim laenge = Math.Min(4088, daten.Length - position)
            Dim letztes = position + laenge = daten.Length
            strom.Write(New Byte() {4, CByte(If(letztes, 1, 0)), CByte((laenge + 8) >> 8), CByte((laenge + 8) And &HFF), 0, 0, nummer, 0})
            strom.Write(daten, position, laenge)
            position += laenge
            nummer = CByte((nummer + 1) And &HFF)
            If letztes Then Exit Do
        Loop
    End Sub

    Private Function FuehreAus(anweisung As String) As Byte()
        Dim antwort As New BinaryWriter(New MemoryStream())
        SyncLock _datenbank
            Try
                Using befehl = _datenbank.CreateCommand()
                    befehl.CommandText = anweisung
                    Using leser = befehl.ExecuteReader()
                        If leser.FieldCount = 0 Then
                            SchreibeDone(antwort, &H10, Math.Max(leser.RecordsAffected, 0))
                        Else
                            Dim ganzzahl(leser.FieldCount - 1) As Boolean
                            antwort.Write(CByte(&H81)) ' COLMETADATA
                            antwort.Write(CUShort(leser.FieldCount))
                            For i = 0 To leser.FieldCount - 1
                                ganzzahl(i) = leser.GetDataTypeName(i).ToUpperInvariant().Contains("INT")
                                antwort.Write(0) ' user type
                                antwort.Write(CUShort(1)) ' nullable
                                If ganzzahl(i) Then
                                    antwort.Write(New Byte() {&H26, 4}) ' INTN(4)
                                Else
                                    antwort.Write(New Byte() {&HE7, &H40, &H1F, 9, 4, &HD0, 0, &H34}) ' NVARCHAR(4000), collation
                                End If
                                SchreibeText(antwort, leser.GetName(i), False)
                            Next
                            Dim zeilen = 0
                            While leser.Read()
                                antwort.Write(CByte(&HD1)) ' ROW
                                For i = 0 To leser.FieldCount - 1
                                    If leser.IsDBNull(i) Then
                                        antwort.Write(If(ganzzahl(i), New Byte() {0}, New Byte() {&HFF, &HFF}))
                                    ElseIf ganzzahl(i) Then
                                        antwort.Write(CByte(4))
                                        antwort.Write(leser.GetInt32(i))
                                    Else
                                        SchreibeText(antwort, Convert.ToString(leser.GetValue(i), Globalization.CultureInfo.InvariantCulture), True)
                                    End If
                                Next
                                zeilen += 1
                            End While
                            SchreibeDone(antwort, &H10, zeilen)
                        End If
                    End Using
                End Using
            Catch fehler As SqliteException
                Dim meldung As New BinaryWriter(New MemoryStream())
                meldung.Write(50000) ' number
                meldung.Write(New Byte() {1, 16}) ' state, class
                meldung.Write(CUShort(fehler.Message.Length))
                meldung.Write(Encoding.Unicode.GetBytes(fehler.Message))
                SchreibeText(meldung, "localhost", False)
                SchreibeText(meldung, "", False)
                meldung.Write(1) ' line
                Dim token = CType(meldung.BaseStream, MemoryStream).ToArray()
                antwort.Write(CByte(&HAA)) ' ERROR
                antwort.Write(CUShort(token.Length))
                antwort.Write(token)
                SchreibeDone(antwort, 2, 0)
            End Try
        End SyncLock
        Return CType(antwort.BaseStream, MemoryStream).ToArray()
    End Function

    ' B_VARCHAR (a byte of length) or US_VARCHAR (two bytes), then the text in UTF-16.
    Private Sub SchreibeText(schreiber As BinaryWriter, text As String, langerText As Boolean)
        If langerText Then schreiber.Write(CUShort(2 * text.Length)) Else schreiber.Write(CByte(text.Length))
        schreiber.Write(Encoding.Unicode.GetBytes(text))
    End Sub

    Private Sub SchreibeDone(schreiber As BinaryWriter, status As UShort, zeilen As Long)
        schreiber.Write(CByte(&HFD))
        schreiber.Write(status)
        schreiber.Write(CUShort(&HC1))
        schreiber.Write(zeilen)
    End Sub

End Module
