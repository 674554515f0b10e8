' Stand-in for the sheet of a commercial spreadsheet control, which no package registry here
' serves. It holds only what MoRong calls: Rows(first, last).Visible, which really keeps the
' visibility of each row.
Namespace FarPoint.Win.Spread
    Public Class SheetView
        'Cac dong dang bi an
        Friend DongAn As New HashSet(Of Integer)

        'Cac dong tu DongDau den DongCuoi
        Public ReadOnly Property Rows(ByVal DongDau As Integer, ByVal DongCuoi As Integer) As Row
            Get
                Return New Row(Me, DongDau, DongCuoi)
            End Get
        End Property
    End Class

    Public Class Row
        Private Sheet As SheetView
        Private DongDau, DongCuoi As Integer

        Friend Sub New(ByVal Sheet As SheetView, ByVal DongDau As Integer, ByVal DongCuoi As Integer)
            Me.Sheet = Sheet
            Me.DongDau = DongDau
            Me.DongCuoi = DongCuoi
        End Sub

        'True khi moi dong trong khoang deu hien
        Public Property Visible() As Boolean
            Get
                For Dong As Integer = DongDau To DongCuoi
                    If Sheet.DongAn.Contains(Dong) Then Return False
                Next
                Return True
            End Get
            Set(ByVal value As Boolean)
                For Dong As Integer = DongDau To DongCuoi
                    If value Then Sheet.DongAn.Remove(Dong) Else Sheet.DongAn.Add(Dong)
                Next
            End Set
        End Property
    End Class
End Namespace
