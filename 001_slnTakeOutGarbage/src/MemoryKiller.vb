''' <summary>
''' Holds a 10,000,001-element integer array that Buzzsaw fills by index.
''' </summary>
Class MemoryKiller

    Private intWipeout(10000000) As Integer

    Public WriteOnly Property Buzzsaw() As Integer
        Set(ByVal Value As Integer)
            intWipeout(Value) = Value + 1
        End Set
    End Property

End Class
