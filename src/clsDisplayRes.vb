''' <summary>
''' Keeps display entries in a Visual Basic Collection keyed by their index as text, each a
''' CollectionItem with description, type, 0/1 value and enabled flag. Lookups copy the found entry
''' into the shared DisplayResItem field, so after GetItem the caller reads the result from there.
''' </summary>
Public Class clsDisplayRes
    Public DisplayRes As Collection
    Public DisplayResItem As New CollectionItem

    Sub Initialize()
        DisplayRes.Clear()
    End Sub
    Sub AddItem(ByVal sDesc As String, ByVal iIndex As Integer, _
            ByVal bType As Boolean, ByVal bValue As Boolean, ByVal bEnabled As Boolean)

        Dim myCollectionItem As New CollectionItem

        myCollectionItem.ItemDesc = sDesc
        myCollectionItem.ItemIndex = iIndex
        myCollectionItem.ItemType = bType
        myCollectionItem.ItemEnabled = bEnabled
        If bValue Then
            myCollectionItem.ItemValue = 1
        Else
            myCollectionItem.ItemValue = 0
        End If
        Try
            ' A duplicate key makes Add throw, and the error is swallowed, so the first entry with
            ' an index wins.
            DisplayRes.Add(myCollectionItem, iIndex.ToString)
        Catch ex As Exception
        End Try
    End Sub
    Sub RemoveItem(ByVal iIndex As Integer)
        DisplayRes.Remove(iIndex.ToString)
    End Sub
    Sub GetItem(ByVal iIndex As Integer)
        Try
            ' A missing key yields a blank item instead of an error.
            DisplayResItem = DisplayRes(iIndex.ToString)
        Catch ex As Exception
            DisplayResItem = New CollectionItem
            DisplayResItem.ItemDesc = ""
            DisplayResItem.ItemIndex = 0
            DisplayResItem.ItemType = False
            DisplayResItem.ItemValue = 0
            DisplayResItem.ItemEnabled = False
        End Try
    End Sub
    ''' <summary>
    ''' Uses the integer as a 1-based position, not as a key, so it matches the keyed lookups only
    ''' when items were added in key order from 1. Out-of-range or disabled entries give 0.
    ''' </summary>
    Function GetItemValue(ByVal iIndex As Integer) As Integer
        If iIndex > DisplayRes.Count Then Return 0
        Try
            DisplayResItem = DisplayRes(iIndex)
            If DisplayResItem.ItemEnabled Then
                Return DisplayResItem.ItemValue
            Else
                Return 0
            End If
        Catch ex As Exception
        End Try
        Return 0
    End Function
    Function Count() As Integer
        Return DisplayRes.Count
    End Function
    Sub SetItemValue(ByVal iIndex As Integer, ByVal iValue As Integer)
        Try
            DisplayRes(iIndex.ToString).ItemValue = iValue
        Catch ex As Exception
        End Try
    End Sub
    Public Sub New()
        DisplayRes = New Collection

    End Sub
    Public Class CollectionItem

        Public ItemDesc As String
        Public ItemIndex As Integer
        Public ItemType As Boolean
        Public ItemValue As Integer
        Public ItemEnabled As Boolean
    End Class
   
End Class
