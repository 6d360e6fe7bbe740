''' <summary>
''' Pairs a display name with an integer value for combo boxes, then selects or reads combo items by
''' that value. ListItemNumeric returns its name from ToString, which a ComboBox uses as the text it
''' shows, while Value carries the id. FindComboItem searches the items by that id, and ComboValue
''' reads it back for an update.
''' </summary>
Friend Class ListItemNumeric
    Dim mName As String
    Dim mValue As Integer

    Friend Sub New(ByVal strName As String, ByVal intValue As Integer)
        mName = strName
        mValue = intValue
    End Sub

    Friend Sub New()
        mName = ""
        mValue = 0
    End Sub
    Public Property Value() As Integer
        Get
            Return mValue
        End Get
        Set(ByVal Value As Integer)
            mValue = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal Value As String)
            mName = Value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return mName
    End Function
End Class

Public Class ListItems
#Region " Find Combobox Item "
    ''' <summary>
    ''' Selects the first item whose Value equals intID, or clears the selection with -1 when none
    ''' does; every item must be a ListItemNumeric, or the cast throws.
    ''' </summary>
    Public Shared Sub FindComboItem(ByVal cboCombo As ComboBox, ByVal intID As Integer)

        Dim intItemCounter As Integer
        Dim blnFound As Boolean

        With cboCombo
            For intItemCounter = 0 To .Items.Count - 1
                If (CType(.Items(intItemCounter), ListItemNumeric).Value = intID) Then
                    .SelectedIndex = intItemCounter
                    blnFound = True
                    Exit For
                End If
            Next
        End With
        If Not blnFound Then
            cboCombo.SelectedIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' Falls back to searching for DefaultValue; if that is missing too, the one-argument overload
    ''' leaves the selection cleared.
    ''' </summary>
    Public Shared Sub FindComboItem( _
        ByVal cboCombo As ComboBox, _
        ByVal intID As Integer, _
        ByVal DefaultValue As Integer)

        Dim intItemCounter As Integer
        Dim blnFound As Boolean

        With cboCombo
            For intItemCounter = 0 To .Items.Count - 1
                If (CType(.Items(intItemCounter), ListItemNumeric).Value = intID) Then
                    .SelectedIndex = intItemCounter
                    blnFound = True
                    Exit For
                End If
            Next
        End With
        If Not blnFound Then
            FindComboItem(cboCombo, DefaultValue)
        End If
    End Sub

    ''' <summary>
    ''' The selected value (a bound combo's SelectedValue, otherwise the ListItemNumeric's Value)
    ''' for an UPDATE, or the column's own name when nothing is selected, so that the stored
    ''' value is kept.
    ''' </summary>
    Public Shared Function ComboValue(ByVal cbo As ComboBox, ByVal ColumnName As String) As String
        If cbo.DataSource IsNot Nothing Then Return If(cbo.SelectedValue Is Nothing, ColumnName, cbo.SelectedValue.ToString)
        If cbo.SelectedItem Is Nothing Then Return ColumnName
        ' Unbound items must be ListItemNumeric for this cast to succeed.
        Return CType(cbo.SelectedItem, ListItemNumeric).Value.ToString
    End Function
#End Region
End Class
