''' <summary>
''' Stand-in for the VB6 compatibility library's list support (not to be had here): one integer
''' kept per item of a combo box, as VB6's ItemData. Only the two members SydeTra calls.
''' </summary>
Namespace Compatibility

    Public Module VB6

        ''' <summary>
        ''' Per combo box: each item (by reference, in list order) with its integer.
        ''' </summary>
        Private ReadOnly moSlots As New System.Runtime.CompilerServices.ConditionalWeakTable(Of System.Windows.Forms.ComboBox, List(Of KeyValuePair(Of Object, Integer)))

        ''' <summary>
        ''' The slots in the combo's present order. An item keeps its integer when others are
        ''' added, sorted in before it or removed; a new item starts at 0.
        ''' </summary>
        Private Function GetSlots(ByVal voList As System.Windows.Forms.ComboBox) As List(Of KeyValuePair(Of Object, Integer))
            Dim oSlots As List(Of KeyValuePair(Of Object, Integer)) = moSlots.GetOrCreateValue(voList)
            Dim oNew As New List(Of KeyValuePair(Of Object, Integer))
            For Each oItem As Object In voList.Items
                Dim iOld As Integer = oSlots.FindIndex(Function(p) p.Key Is oItem)
                If iOld >= 0 Then
                    oNew.Add(oSlots(iOld))
                    oSlots.RemoveAt(iOld)
                Else
                    oNew.Add(New KeyValuePair(Of Object, Integer)(oItem, 0))
                End If
            Next
            oSlots.Clear()
            oSlots.AddRange(oNew)
            Return oSlots
        End Function

        Public Function GetItemData(ByVal voList As System.Windows.Forms.ComboBox, ByVal viIndex As Integer) As Integer
            Return GetSlots(voList)(viIndex).Value
        End Function

        Public Sub SetItemData(ByVal voList As System.Windows.Forms.ComboBox, ByVal viIndex As Integer, ByVal viData As Integer)
            Dim oSlots As List(Of KeyValuePair(Of Object, Integer)) = GetSlots(voList)
            oSlots(viIndex) = New KeyValuePair(Of Object, Integer)(oSlots(viIndex).Key, viData)
        End Sub

    End Module

End Namespace
