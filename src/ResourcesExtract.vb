Imports System.IO
Imports System.Reflection

Module ResourcesExtract
    ''' <summary>
    ''' Extract the embedded resource and save it to disk.
    ''' </summary>
    ''' <param name="resourceName">Name of the resource</param>
    ''' <param name="fileName">Name of the file to save</param>
    Public Sub SaveToDisk(ByVal resourceName As String, ByVal fileName As String)

        Dim _Assembly As Assembly = Assembly.GetExecutingAssembly
        Dim _ListResources As String() = _Assembly.GetManifestResourceNames()


        For Each Name As String In _ListResources
            ' Case-insensitive substring match, so the first name in manifest order that contains
            ' resourceName is used. With no match, nothing is written.
            If Not Name.ToLower.IndexOf(resourceName.ToLower) = -1 Then
                ' Get the resource into a stream
                Using resourceStream As Stream = _Assembly.GetManifestResourceStream(Name)
                    If resourceStream IsNot Nothing Then

                        ' Copy the resource from the stream to the file
                        Using resourceReader As New BinaryReader(resourceStream)
                            Dim resourceBytes As Byte() = resourceReader.ReadBytes(CInt(resourceStream.Length))
                            ' FileMode.Create replaces any existing file at fileName.
                            Using fileStream As New FileStream(fileName, FileMode.Create)
                                Using writer As New BinaryWriter(fileStream)
                                    writer.Write(resourceBytes)
                                End Using
                            End Using
                        End Using
                    End If
                End Using

                ' Returns after the first match, even when its stream was Nothing.
                Exit Sub

            End If
        Next

    End Sub

End Module
