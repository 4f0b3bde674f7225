' Defines string constants for command captions, navigation and prompts used in property-grid
' editing. Most values match their member name, while SaveChanges, DeleteRecord and MustNotBeNull
' hold phrase text.
Namespace DbObjectPropertyGridEditing
Public Class TextResourceKeys
    Public Const Main As String = "Main"
    Public Const File As String = "File"
    ''' <summary>
    ''' New and Next are bracketed because they are Visual Basic keywords.
    ''' </summary>
    Public Const [New] As String = "New"
    Public Const Close As String = "Close"
    Public Const Delete As String = "Delete"
    Public Const Edit As String = "Edit"
    Public Const Save As String = "Save"
    Public Const Undo As String = "Undo"
    Public Const Lock As String = "Lock"
    Public Const Unlock As String = "Unlock"
    Public Const Previous As String = "Previous"
    Public Const [Next] As String = "Next"

    Public Const SaveChanges As String = "Save changes?"
    Public Const DeleteRecord As String = "Delete record?"
    Public Const DbConcurrencyMessage As String = "DbConcurrencyMessage"
    Public Const MustNotBeNull As String = "Must not be null:"

    Public Const NoMoreRecordsToDisplay As String = "NoMoreRecordsToDisplay"
End Class
End Namespace
