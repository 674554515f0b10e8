Imports DtEngine
Imports FarPoint.Win.Spread

''' <summary>
''' Plays the host's part: a toolbar whose buttons drop frmHienHM down under them, a project of
''' four work items that each own a block of rows of a sheet, and after each choice one line on
''' standard output with HienHet and the rows the sheet now shows.
''' </summary>
Public Class frmViDu
    Inherits Form
    Private WithEvents frmHM As New MoRong.frmHienHM
    Private CongTrinh As New cCongTrinh
    Private Sheet As New SheetView
    Private DongDauHM() As Integer = {0, 3, 5, 9}
    Private DongCuoiHM() As Integer = {2, 4, 8, 10}
    Private tsHienHM As New ToolStripButton("Hiện hạng mục")
    Private tsChonHet As New ToolStripButton("Chọn tất cả")
    Private lblKetQua As New Label With {.Dock = DockStyle.Fill}

    Shared Sub Main()
        Application.Run(New frmViDu)
    End Sub

    Sub New()
        Text = "MoRong"
        Controls.Add(lblKetQua)
        Dim tsCongCu As New ToolStrip
        tsCongCu.Items.AddRange(New ToolStripItem() {tsHienHM, tsChonHet})
        Controls.Add(tsCongCu)
        For Each Ten As String In New String() {"Móng", "Cột", "Dầm", "Mái"}
            CongTrinh.HangMucs.Add(New cHangMuc With {.Ten = Ten, .Hien = Ten <> "Mái"})
        Next
        frmHM.CongTrinh = CongTrinh
        frmHM.ThemTuyChonKhac("Ghi nhớ lựa chọn")
        frmHM.HienHangMuc(Sheet, DongDauHM, DongCuoiHM)
        AddHandler tsHienHM.Click, AddressOf tsHienHM_Click
        AddHandler tsChonHet.Click, AddressOf tsHienHM_Click
    End Sub

    Private Sub tsHienHM_Click(ByVal sender As Object, ByVal e As EventArgs)
        If sender Is tsHienHM Then frmHM.HienThi(tsHienHM) Else frmHM.HienThi(tsChonHet, True)
        frmHM.HienHangMuc(Sheet, DongDauHM, DongCuoiHM)
        Dim DongHien As New List(Of Integer)
        For Dong As Integer = 0 To DongCuoiHM(DongCuoiHM.Length - 1)
            If Sheet.Rows(Dong, Dong).Visible Then DongHien.Add(Dong)
        Next
        lblKetQua.Text = "HienHet=" & frmHM.HienHet & " rows=" & String.Join(",", DongHien) & _
                " option=" & frmHM.chkTuyChonKhac.Checked
        Console.WriteLine(lblKetQua.Text)
    End Sub

    Private Sub frmHM_DaChonHangMucHien(ByVal HienHet As Boolean) Handles frmHM.DaChonHangMucHien
        Console.WriteLine("DaChonHangMucHien(" & HienHet & ")")
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        frmHM.Destructor()
        MyBase.OnFormClosed(e)
    End Sub
End Class
