''' <summary>
''' Buffers timestamped text lines in memory and writes them to Log.txt in the application's startup
''' folder. AddItem stamps each line and, once more than 1000 lines are held, flushes them through
''' SaveLog and empties the buffer before adding. SaveLog overwrites the file on its first call
''' after Initialize and appends from then on. GetItem copies a buffered entry into the shared item
''' exposed by CurrentItem.
''' </summary>
Public Class clsLog

    Public Class CollectionItem
        Public TELEGRAM As String
    End Class

    Private MyCollection As Collection
    ''' <summary>
    ''' Shared holder filled by GetItem and SaveLog; the local of the same name in AddItem shadows
    ''' it, so adding never changes CurrentItem.
    ''' </summary>
    Private MyCollectionItem As New CollectionItem

    Private InternalColl As Collection
    Private InternalCollItem As New CollectionItem

    Public ReadOnly Property CurrentItem() As clsLog.CollectionItem
        Get
            Return MyCollectionItem
        End Get
    End Property

    Public Sub Initialize()
        MyCollection.Clear()
        bAppend = False
    End Sub

#Region " -- AddItem -- "
    Public Sub AddItem(ByVal pTELEGRAM As String)
        Dim MyCollectionItem As New CollectionItem

        Try

            ' With 1001 lines held, the next call writes all 1001 to the file, clears the buffer
            ' and then stores the new line as its first entry.
            If MyCollection.Count > 1000 Then
                SaveLog()
                MyCollection.Clear()
            End If

            Dim dtNow As DateTime = Now
            ' The line is the default date-time text, a dot, the milliseconds padded to three
            ' digits (7 ms gives ".007"), then " - " and the message.
            MyCollectionItem.TELEGRAM = dtNow.ToString + "." + Format(dtNow.Millisecond, "000") + " - " + pTELEGRAM

            MyCollection.Add(MyCollectionItem, , , )

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub AddEmptyItem()
        Dim MyCollectionItem As New CollectionItem

        Try

            MyCollectionItem.TELEGRAM = ""

            ' Keys start at the current count and move up until one is free, so empty lines get
            ' unique keys; lines from AddItem carry no key and can be reached only by position.
            Dim iKey As Integer = MyCollection.Count
            Do While MyCollection.Contains(iKey.ToString)
                iKey += 1
            Loop
            MyCollection.Add(MyCollectionItem, iKey.ToString, , )

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

    Public Sub RemoveItem(ByVal sInternalKey As String)

        Try

            MyCollection.Remove(sInternalKey)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Function Count() As Integer
        Return MyCollection.Count
    End Function

#Region " -- GetItem -- "
    ''' <summary>
    ''' A missing key replaces the current item with a blank one and returns False.
    ''' </summary>
    Public Function GetItem(ByVal sInternalKey As String) As Boolean

        Try

            MyCollectionItem = MyCollection(sInternalKey)

            Return True

        Catch ex As Exception
            MyCollectionItem = New CollectionItem
            MyCollectionItem.TELEGRAM = String.Empty
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Positions are 1-based as in Collection; an index outside 1..Count yields a blank current
    ''' item and False.
    ''' </summary>
    Public Function GetItem(ByVal iIndex As Integer) As Boolean

        Try

            MyCollectionItem = MyCollection(iIndex)
            Return True

        Catch ex As Exception

            MyCollectionItem = New CollectionItem
            MyCollectionItem.TELEGRAM = String.Empty
            Return False

        End Try

    End Function

#End Region

    Public Sub New()
        MyCollection = New Collection
        InternalColl = New Collection
        Initialize()
    End Sub

    Private bAppend As Boolean
    Public Sub SaveLog()
        Dim objWriter As New System.IO.StreamWriter(System.Windows.Forms.Application.StartupPath + "\Log.txt", bAppend)
        ' Set right after opening, so every later save, including those triggered from AddItem,
        ' appends to the same file.
        bAppend = True

        For iCounter As Integer = 1 To MyCollection.Count
            Try
                ' Saving reuses the shared item, so afterwards CurrentItem holds the last line
                ' written.
                MyCollectionItem = MyCollection(iCounter)
                objWriter.WriteLine(MyCollectionItem.TELEGRAM)
            Catch ex As Exception
                objWriter.WriteLine("Error in item " + CStr(iCounter))
            End Try
        Next
        objWriter.Close()
    End Sub

End Class
