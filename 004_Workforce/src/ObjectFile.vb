Imports System.Text
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO

Friend NotInheritable Class ObjectFile
    Public Sub New()
        MyBase.New()
    End Sub

    '----------------------------------------------
    ' Funtions
    '----------------------------------------------

    Public Shared Sub SaveObject(ByVal value As Object, ByVal filepath As String)
        Dim oBinaryFormatter As BinaryFormatter
        Dim oMemoryStream As MemoryStream
        Dim oStreamWriter As StreamWriter

        Dim sObjectBase64 As String
        Dim sObjectEncrypted As String

        oMemoryStream = New MemoryStream
        oBinaryFormatter = New BinaryFormatter

        Try
            ' The object is serialised into memory first, so nothing is written to disk if
            ' serialisation throws.
            oBinaryFormatter.Serialize(oMemoryStream, value)

            sObjectBase64 = System.Convert.ToBase64String(oMemoryStream.ToArray)
            ' The Base64 text is passed through HighBitSwapper.ToggleHighBit, and that result is
            ' what gets written.
            sObjectEncrypted = HighBitSwapper.ToggleHighBit(sObjectBase64)

            ' Passing False for append means an existing file at filepath is overwritten rather
            ' than extended.
            oStreamWriter = New StreamWriter(filepath, False)

            Try
                oStreamWriter.Write(sObjectEncrypted)
            Catch e As Exception
                Dim msg As String = e.Message
                Throw
            Finally
                ' Flush and Close run even when Write fails, and the exception is rethrown
                ' unchanged to the caller.
                oStreamWriter.Flush()
                oStreamWriter.Close()
            End Try
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Shared Function LoadObject(ByVal filepath As String) As Object
        Dim oBinaryFormatter As BinaryFormatter
        Dim ArrayOfBits() As Byte
        Dim sStreamRead As String
        Dim oStreamReader As StreamReader
        Dim oMemoryStream As MemoryStream
        Dim oObject As Object

        oBinaryFormatter = New BinaryFormatter
        oObject = New Object

        Try
            ' A missing file returns Nothing instead of throwing. A failed read gives the same
            ' result, so callers cannot tell the two apart.
            If File.Exists(filepath) = False Then
                Return Nothing
            End If

            oStreamReader = New StreamReader(filepath)

            Try
                sStreamRead = oStreamReader.ReadToEnd
                ' Runs the read text through HighBitSwapper.ToggleHighBitCopy, decodes it from
                ' Base64 and deserialises the bytes, the opposite order of SaveObject.
                ArrayOfBits = System.Convert.FromBase64String(HighBitSwapper.ToggleHighBitCopy(sStreamRead))
                oMemoryStream = New MemoryStream(ArrayOfBits)

                oObject = oBinaryFormatter.Deserialize(oMemoryStream)
            Catch e As Exception
                ' Any failure in reading, decoding or deserialising yields Nothing rather than an
                ' exception.
                oObject = Nothing
            Finally
                oStreamReader.Close()
            End Try
        Catch ex As Exception
            oObject = Nothing
        End Try

        Return oObject
    End Function

End Class
