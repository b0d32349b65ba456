Imports System.IO
Imports System.Runtime.Serialization
Imports System.Text

''' <summary>The database objects as XML: saved, loaded, copied and compared.</summary>
Public Module Serialization
    ''' <summary>
    ''' Nothing gives an empty string, so two Nothing values count as equal in
    ''' IsSerializedStringEqual; the serializer is built for the runtime type, not the declared one.
    ''' </summary>
    Private Function ObjectToString(Source As Object) As String
        If Source Is Nothing Then Return ""
        Dim Builder As New StringBuilder
        ' Ending the Using block flushes the writer, which is why Builder is read only after it.
        Using Writer As Xml.XmlWriter = Xml.XmlWriter.Create(Builder, New Xml.XmlWriterSettings With {.Indent = True, .OmitXmlDeclaration = True})
            Dim Serializer As New DataContractSerializer(Source.GetType)
            Serializer.WriteObject(Writer, Source)
        End Using
        Return Builder.ToString
    End Function
    ''' <summary>
    ''' ReadObject throws when the XML does not match ObjectType's data contract.
    ''' </summary>
    Private Function StringToObject(Text As String, ObjectType As Type) As Object
        Using Reader As Xml.XmlReader = Xml.XmlReader.Create(New StringReader(Text))
            Return New DataContractSerializer(ObjectType).ReadObject(Reader)
        End Using
    End Function

    ''' <summary>
    ''' The copy is a round trip through XML, so only members in the data contract survive it.
    ''' </summary>
    Public Function CopyObject(Of T)(Source As T) As T
        If Source Is Nothing Then Return Nothing
        Return StringToObject(ObjectToString(Source), Source.GetType)
    End Function
    ''' <summary>
    ''' Objects are equal here when their XML texts match, member by member.
    ''' </summary>
    Public Function IsSerializedStringEqual(A As Object, B As Object) As Boolean
        Return ObjectToString(A) = ObjectToString(B)
    End Function
    Public Sub ObjectToFile(FilePath As String, Source As Object)
        File.WriteAllText(FilePath, ObjectToString(Source), Encoding.UTF8)
    End Sub
    Public Function FileToObject(FilePath As String, ObjectType As Type) As Object
        Return StringToObject(File.ReadAllText(FilePath, Encoding.UTF8), ObjectType)
    End Function
    ''' <summary>Reads the file; given a function, writes what it returns instead.</summary>
    Public Function FileGetOrModify(FilePath As String, ObjectType As Type, Modify As Func(Of Object)) As Object
        ' Given Modify, the file is never read; Modify's result overwrites it and is returned.
        If Modify Is Nothing Then Return FileToObject(FilePath, ObjectType)
        Dim Result As Object = Modify()
        ObjectToFile(FilePath, Result)
        Return Result
    End Function
End Module
