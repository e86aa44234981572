Imports Microsoft.VisualBasic

Friend Class clsEvents
  ''' <summary>
  ''' Holds the caller-supplied Collection reference; the setter swaps it without copying entries.
  ''' </summary>
  Private mvarAllEvents As Collection
  Public Property AllEvents() As Collection
    Get
      AllEvents = mvarAllEvents
    End Get
    Set(ByVal Value As Collection)
      mvarAllEvents = Value
    End Set
  End Property
End Class
