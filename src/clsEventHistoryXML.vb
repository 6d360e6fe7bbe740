''' <summary>
''' One row of the XML event history: an EventHistoryItem that also carries the ZENRITRO code, and
''' sorts by its time in the same way.
''' </summary>
Class clsEventHistoryXML
    Inherits EventHistoryItem
    Implements IComparable(Of clsEventHistoryXML)

    Public ReadOnly EventZENRITRO As String

    Public Sub New(ByVal EventTime As Date, ByVal EventText As String, ByVal EventZENRITRO As String)
        MyBase.New(EventTime, EventText)
        Me.EventZENRITRO = EventZENRITRO
    End Sub

    Public Overloads Function CompareTo(ByVal other As clsEventHistoryXML) As Integer Implements IComparable(Of clsEventHistoryXML).CompareTo
        Return MyBase.CompareTo(other)
    End Function

End Class
