Public Class cUtilities
    ''' <summary>
    ''' The width a CheckedListBox needs to show its widest item whole, with its check box, its
    ''' vertical scroll bar and its border; never less than MinWidth.
    ''' </summary>
    Public Shared Function CheckedListBoxWidth(ByVal clb As CheckedListBox, _
            ByVal MinWidth As Short) As Integer
        Dim RongNhat As Integer = 0
        For Each PhanTu As Object In clb.Items
            Dim Rong As Integer = TextRenderer.MeasureText(clb.GetItemText(PhanTu), clb.Font).Width
            If Rong > RongNhat Then RongNhat = Rong
        Next
        'O danh dau, thanh cuon va vien
        RongNhat += clb.ItemHeight + 4 + SystemInformation.VerticalScrollBarWidth + _
                2 * SystemInformation.BorderSize.Width
        If RongNhat < MinWidth Then RongNhat = MinWidth
        Return RongNhat
    End Function
End Class
