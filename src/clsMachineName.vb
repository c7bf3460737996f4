''' <summary>
''' Keeps descriptions keyed by an integer index, stored under the index's text as the Collection
''' key so lookups go by index value, not by position. Reads and writes treat a missing index by
''' falling back to defaults or doing nothing instead of throwing; only AddItem and RemoveItem let
''' Collection errors through.
''' </summary>
Public Class clsMachineName

    Public Class CollectionItem
        Public ItemDesc As String
        Public ItemIndex As Integer
    End Class

    Public MachineName As Collection
    ''' <summary>
    ''' Public holder filled by GetItem; the local of the same name in AddItem shadows it, so adding
    ''' does not change it.
    ''' </summary>
    Public MachineNameItem As New CollectionItem

    Public Sub Initialize()
        MachineName.Clear()
    End Sub

    Public Sub AddItem(ByVal sDesc As String, ByVal iIndex As Integer)
        Dim MachineNameItem As New CollectionItem

        MachineNameItem.ItemDesc = sDesc
        MachineNameItem.ItemIndex = iIndex

        ' Adding an index already present throws, because Collection keys must be unique;
        ' RemoveItem with an absent index throws likewise.
        Me.MachineName.Add(MachineNameItem, iIndex.ToString, , )

    End Sub

    Public Sub RemoveItem(ByVal iIndex As Integer)

        MachineName.Remove(iIndex.ToString)

    End Sub

    Public Sub GetItem(ByVal iIndex As Integer)

        Try

            MachineNameItem = MachineName.Item(iIndex.ToString)

        Catch ex As Exception
            ' An absent index leaves a blank item with empty description and index 0.
            MachineNameItem = New CollectionItem
            MachineNameItem.ItemDesc = ""
            MachineNameItem.ItemIndex = 0

        End Try

    End Sub

    Public Function GetItemValue(ByVal iIndex As Integer) As String


        Try

            Return MachineName.Item(iIndex.ToString).ItemDesc

        Catch ex As Exception


        End Try

        ' Reached for an unknown index; the integer 0 is returned as the string "0".
        Return 0

    End Function

    Public Sub SetItemValue(ByVal iIndex As Integer, ByVal sDesc As String)

        Try

            ' An absent index is ignored and nothing is stored.
            MachineName.Item(iIndex.ToString).ItemDesc = sDesc

        Catch ex As Exception

        End Try

    End Sub

    Public Function Count() As Integer
        Count = MachineName.Count
    End Function

    Public Sub New()
        MachineName = New Collection
    End Sub

End Class
