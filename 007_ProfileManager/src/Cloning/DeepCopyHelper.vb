' Makes a deep copy of a serializable value by writing it with BinaryFormatter into an in-memory
' stream and reading it back, so the copy shares no object references with the source.
Imports os = System.IO
Imports ser = System.Runtime.Serialization
Imports ser_fm = System.Runtime.Serialization.Formatters.Binary
Namespace Cloning
    ''' <summary>
    ''' 序列化模块
    ''' </summary>
    Friend Module DeepCopyHelper
        ''' <summary>
        ''' 创建深拷贝
        ''' </summary>
        ''' <param name="toBeCopied">拷贝源</param>
        Public Function DeepClone(Of SerT)(toBeCopied As SerT) As SerT
            ' The type check runs before the Nothing check, so a non-serializable type throws even
            ' when the argument is Nothing.
            If Not GetType(SerT).IsSerializable Then Throw New ArgumentException("The type must be serializable.", "SerT")
            If Object.Equals(toBeCopied, Nothing) Then Return Nothing
            Try
                Using stream As os.Stream = New os.MemoryStream()
                    Dim formatter As New ser_fm.BinaryFormatter()

                    formatter.Serialize(stream, toBeCopied)

                    ' Rewind so Deserialize reads from the start of what was just written, not
                    ' from its end.
                    stream.Position = 0

                    Return DirectCast(formatter.Deserialize(stream), SerT)
                End Using
            Catch
                Throw
            End Try
        End Function
    End Module
End Namespace
