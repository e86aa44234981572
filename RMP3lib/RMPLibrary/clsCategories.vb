Imports SJVars.clsShared

Namespace RMPLibrary
''' <summary>
''' The category names FirstCat to LastCat, read from the settings file.
''' </summary>
Friend Class clsCategories

    Private mvarNames(LastCat) As String

    ' Load the category names from ini
    Public Sub LoadCategories()
        For i As Integer = FirstCat To LastCat
            mvarNames(i) = cSettings.sGet("Category" & i, "Category " & i)
        Next
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Integer) As String
        Get
            Item = mvarNames(Index)
        End Get
    End Property

    ''' <summary>
    ''' Returns the index of the category with this name, or -1 when none has it.
    ''' </summary>
    Public Function SeekLayerIndex(ByVal Name As String) As Integer
        For i As Integer = FirstCat To LastCat
            If cText.StringsEqual(mvarNames(i), Name) Then Return i
        Next
        Return NOT_FOUND
    End Function

End Class
End Namespace
