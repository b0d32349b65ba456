Imports System.Runtime.Serialization

Namespace Database
    <DataContract>
    Public Class Document

        Public Enum ColoringEnum
            Red
            Yellow
            Green
            Cyan
            Blue
            Magenta
        End Enum

        <DataMember> Public Property Id As String = ""
        <DataMember> Public Property Name As String = ""
        <DataMember> Public Property ViewLevel As User.ViewLevelEnum = User.ViewLevelEnum.Official
        <DataMember> Public Property Coloring As ColoringEnum = ColoringEnum.Blue
        <DataMember> Public Property Hidden As Boolean
        <DataMember> Public Property ExportCloud As Boolean
        <DataMember> Public Property DateOfCreation As Date = Now
        <DataMember> Public Property File As New DocumentFile
        <DataMember> Public Property Forms As New Form
        ''' <summary>
        ''' Private but persisted, so the baseline fingerprint and its date survive saving and
        ''' loading, and GetLastChangeDate keeps comparing against them.
        ''' </summary>
        <DataMember> Private Property LastChangeDate As Date = Now
        <DataMember> Private Property LastChangeFingerprint As String = ""

        Public Shared Function GetAllDocuments() As List(Of Document)
            ' Documents live only inside nodes of type Document, so every call walks all nodes
            ' again; nothing is cached.
            Return Node.GetAllNodes.FindAll(Function(x) x.GetNodeType = Node.NodeTypeEnum.Document).Select(Function(x) x.Document).ToList
        End Function
        Public Shared Function GetDocumentByDocumnetId(Id As String) As Document
            ' Find yields Nothing when no document has the Id, which ChangeDocumentId reads as the
            ' Id being free.
            Return GetAllDocuments.Find(Function(x) x.Id = Id)
        End Function
        Public Function GetRelatedNode() As Node
            ' Matched by reference (Is), so this finds the node holding this very instance, not
            ' one with an equal Id.
            Return Node.GetAllNodes.Find(Function(x) x.Document Is Me)
        End Function

        Public Overrides Function ToString() As String
            Return Name
        End Function
        Public Function ToStringWithId() As String
            Return Id & " - " & Name
        End Function

        ''' <summary>The date of the last change of the document's content; each call compares it with what it saw before.</summary>
        Public Function GetLastChangeDate() As Date
            ' The fingerprint covers the document's own settings, each form field as Name=Value,
            ' and each version's number, change ticks and note. DateOfCreation, FormTemplateName,
            ' BelongsToFormTemplate and the files' content are left out, so changing only those
            ' never moves the date. Renaming a field from "Ort=Bonn" to "Stadt=Bonn", by contrast,
            ' changes the hash.
            Dim Fingerprint As String = String.Join(vbLf, {Id, Name, ViewLevel.ToString, Coloring.ToString, Hidden.ToString, ExportCloud.ToString}) & vbLf &
                String.Join(vbLf, Forms.FormItems.Select(Function(x) x.Name & "=" & x.Value)) & vbLf &
                String.Join(vbLf, File.FileVersions.Select(Function(x) x.VersionNumber & " " & x.DateOfLastChange.Ticks & " " & x.Note))
            Fingerprint = Crypt.Get16DigitHashOfString(Fingerprint)
            If Fingerprint <> LastChangeFingerprint Then
                ' An empty stored fingerprint means no earlier call has recorded one, so the first
                ' call only sets the baseline and the date from construction stays.
                If LastChangeFingerprint <> "" Then LastChangeDate = Now
                LastChangeFingerprint = Fingerprint
            End If
            ' A change is noticed only when this is called, so the date is the time of the call
            ' that saw the new fingerprint, not the time of the edit.
            Return LastChangeDate
        End Function

        ''' <summary>Refused, with a message, when another document has that Id; the version files are renamed with it.</summary>
        Public Function ChangeDocumentId(NewId As String) As Boolean
            ' Keeping the same Id counts as success and leaves the stored files untouched.
            If NewId = Id Then Return True
            ' Since NewId differs from Id here, any document found is another one.
            If NewId = "" OrElse GetDocumentByDocumnetId(NewId) IsNot Nothing Then
                MessageBox.Show("Die Dokument-ID " & Str.Quotes(NewId) & " ist bereits vergeben oder leer.", "ID nicht möglich!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' The sync renames the stored files before Id changes, so on its failure the old Id
            ' and files still match and False is returned without a message from here.
            If Not DatabaseSourceSync.ChangeIdFromTo(Me, NewId) Then Return False
            Id = NewId
            Return True
        End Function
        Public Sub ChangeDocumentName(NewName As String)
            Name = Str.CutFollowingSpace(NewName)
        End Sub
        Public Function TryGetViewLevelEnum(Value As String) As User.ViewLevelEnum
            Dim Level As User.ViewLevelEnum = ViewLevel
            ' Enum.TryParse matches member names case-sensitively and also accepts numeric
            ' strings.
            [Enum].TryParse(Value, Level)
            Return Level
        End Function
        Public Sub SetViewLevel(Level As User.ViewLevelEnum)
            ' Without permission for that level the call does nothing; IsViewLevelChangeableTo
            ' lets the caller check first.
            If User.HasCurrentUserPermissionToViewLevel(Level) Then ViewLevel = Level
        End Sub
        Public Sub SetColor(Color As Color)
            ' A known colour's name is its member name; Color.Cyan.Name is "Cyan", which maps to
            ' ColoringEnum.Cyan.
            [Enum].TryParse(Color.Name, Coloring)
        End Sub
        Public Sub SetVisibility(IsHidden As Boolean)
            Hidden = IsHidden
        End Sub
        Public Sub SetExportCloud(Export As Boolean)
            ExportCloud = Export
        End Sub
        Public Sub Open()
            ' The first entry is the newest version; call this only while IsOpenable is True,
            ' since that needs a version to exist.
            File.GetJungestFileVersion.Open()
        End Sub

        Public Function IsOpenable() As Boolean
            Return File.IsOpenable
        End Function
        ''' <summary>
        ''' Printing and saving ask the same as opening: an existing file of the newest version and
        ''' Viewer access.
        ''' </summary>
        Public Function IsPrintable() As Boolean
            Return File.IsOpenable
        End Function
        Public Function IsSaveable() As Boolean
            Return File.IsOpenable
        End Function
        Private Function IsEditable() As Boolean
            ' All edit checks of a document share the database's Manager-level rule.
            Return DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Manager)
        End Function
        Public Function IsIdEddidable() As Boolean
            Return IsEditable()
        End Function
        Public Function IsNameEddidable() As Boolean
            Return IsEditable()
        End Function
        Public Function IsViewLevelChangeable() As Boolean
            Return IsEditable()
        End Function
        Public Function IsViewLevelChangeableTo(Level As User.ViewLevelEnum) As Boolean
            ' Adds the same permission check that SetViewLevel applies.
            Return IsEditable() AndAlso User.HasCurrentUserPermissionToViewLevel(Level)
        End Function
        Public Function IsColoringEddidable() As Boolean
            Return IsEditable()
        End Function
        Public Function IsVisibleEddidable() As Boolean
            Return IsEditable()
        End Function
        Public Function IsExportCloudEddidable() As Boolean
            Return IsEditable()
        End Function

    End Class
End Namespace
