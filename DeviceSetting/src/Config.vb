' Stores a list of strings and persists it as XML in a file. LoadConfig reads the file's bytes and
' deserializes them through ArrayToXmlSerial, while SaveConfig serializes the current instance
' through XmlSerialToArray and writes the bytes out. A missing file, or any exception while
' deserializing, yields a new empty Config, so callers never receive Nothing.
Imports System
Imports System.Collections.Generic
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

<Serializable()> _
Public Class Config

    Public CMSIP_LIST As List(Of String) = New List(Of String)
    Shared Function LoadConfig(ByVal fName As String) As Config
        Dim retObj As Config = Nothing
        If My.Computer.FileSystem.FileExists(fName) Then
            Dim ParaBuff As Byte() = My.Computer.FileSystem.ReadAllBytes(fName)
            Try
                ' Any failure, such as malformed XML or a DTD rejected by the reader settings, is
                ' swallowed here and the stored settings are replaced by defaults.
                retObj = CType(ArrayToXmlSerial(ParaBuff), Config)
            Catch ex As Exception
                retObj = New Config
            End Try

        Else
            retObj = New Config
        End If
        Return retObj

    End Function
    Sub SaveConfig(ByVal fName As String)
        If My.Computer.FileSystem.FileExists(fName) Then
            ' Any existing file is removed first so that the new bytes fully replace its contents.
            My.Computer.FileSystem.DeleteFile(fName)
        End If
        Dim ParaBuff As Byte() = XmlSerialToArray(Me)
        My.Computer.FileSystem.WriteAllBytes(fName, ParaBuff, False)
    End Sub
    Private Shared Function XmlSerialToArray(ByVal obj As Config) As Byte()
        Dim mySerial As XmlSerializer = New XmlSerializer(obj.GetType())
        Dim Buff As Byte()
        Dim mem As MemoryStream = New MemoryStream
        mySerial.Serialize(mem, obj)
        ' ToArray copies the whole buffer, whatever the current stream position is after
        ' Serialize.
        Buff = mem.ToArray()
        mem.Dispose()
        Return Buff
    End Function
    Private Shared Function ArrayToXmlSerial(ByVal Buff As Byte()) As Object
        Dim mem As MemoryStream = New MemoryStream(Buff)
        Dim obj As New Config
        Dim mySerial As XmlSerializer = New XmlSerializer(obj.GetType())
        ' With DTDs prohibited and no resolver, the reader cannot expand entities or fetch
        ' external resources, and a document that contains a DTD throws instead.
        Dim readerSettings As New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Prohibit, .XmlResolver = Nothing}
        Dim reader As XmlReader = XmlReader.Create(mem, readerSettings)
        obj = CType(mySerial.Deserialize(reader), Config)
        mem.Dispose()
        Return obj
    End Function
End Class
