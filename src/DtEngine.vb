Namespace Global.DtEngine
    ''' <summary>
    ''' A construction project: its work items, in the order the host lists them.
    ''' </summary>
    Public Class cCongTrinh
        'Danh sach hang muc; the host adds to it
        Public HangMucs As New List(Of cHangMuc)

        ''' <summary>
        ''' Index of the last work item: 4 items give 3, none gives -1.
        ''' </summary>
        Public ReadOnly Property TongHangMuc() As Short
            Get
                Return HangMucs.Count - 1
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A work item: its name and whether its rows are shown.
    ''' </summary>
    Public Class cHangMuc
        'Ten hang muc
        Public Ten As String
        'Hien hay an
        Public Hien As Boolean
    End Class
End Namespace
