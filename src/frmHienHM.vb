Imports DtEngine
Imports FarPoint.Win.Spread

''' <summary>
''' A drop-down checklist over the work items of CongTrinh. The caller calls HienThi, which fills
''' the list, shows it modally and, on OK, sets HienHet and raises DaChonHangMucHien. The caller
''' then uses HienHangMuc to show or hide spreadsheet rows to match.
''' </summary>
Public Class frmHienHM
#Region "Khai bao bien"
    Public CongTrinh As cCongTrinh
    'Hien het hoac khong hien het
    Public HienHet As Boolean
    'Bien dung cho viec kiem tra so luong hang muc duoc chon
    Public TongChon As Short
    'Cac thuoc tinh kich thuoc cua form
    Friend MinWidth As Short
    ''' <summary>
    ''' Extra width and height of the form beyond the list. These are measured once in the
    ''' constructor, before DatCheDoPhang or ThemTuyChonKhac resize anything, so the form can later
    ''' be sized from the list alone.
    ''' </summary>
    Friend ChenhRong As Short
    Friend ChenhCao As Short
    'Kiem tra xem co can xac nhan truoc khi xac nhan co yeu cau thay doi chon va bo chon khong
    Friend CanXacNhan As Boolean
    'Bien kiem tra xem lenh an co duoc phep thuc hien hay khong?
    Friend DuocAn As Boolean
    'Bien kiem tra xem co can kiem tra viec chon hay khong?
    Friend KiemTraChon As Boolean
    'Ket qua ghi nhan dc sau khi bat hop thoai yes/no
    Friend KQ As Integer
    ''' <summary>
    ''' Stays Nothing until ThemTuyChonKhac creates it. The caller reads its Checked value after the
    ''' dialog closes.
    ''' </summary>
    Public chkTuyChonKhac As CheckBox
    'Bien hang so
    Friend Const MaxWidth As Integer = 1500
    Friend Const MaxHeight As Integer = 447
#End Region

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CanXacNhan = False
        ' DuocAn lets losing focus hide the form. KiemTraChon makes OK require at least one ticked
        ' item. CanXacNhan stays off until the caller turns it on.
        DuocAn = True
        KiemTraChon = True
        'Khoi dong kich thuoc form
        MinWidth = clbHangMuc.Width
        ChenhRong = Me.Width - clbHangMuc.Width
        ChenhCao = Me.Height - clbHangMuc.Height
    End Sub

#Region "Cac su kien"
    'De khong bi mat dang sau khi goi frmHienHM
    Private Sub frmHienHM_Deactivate(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ' Clicking outside the drop-down hides it, and hiding the modal form ends ShowDialog in
        ' HienThi. DuocAn is cleared while this form's own message boxes take focus, so they don't
        ' dismiss it.
        If DuocAn Then
            ' Under Mono a modal form that is only hidden leaves its owner disabled; a result
            ' ends ShowDialog cleanly. OK, Cancel and Abort keep theirs.
            If Me.DialogResult = DialogResult.None Then Me.DialogResult = DialogResult.Cancel
            Me.Hide()
        End If
    End Sub

    'Chap nhan thay doi, dong form
    Private Sub cmdChapNhan_Click(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles cmdChapNhan.Click
        ' Saved so DuocAn can be restored after each message box, whatever value the caller had
        ' set.
        Dim DuocAnTruoc As Boolean = DuocAn

        'Dien dac kiem tra
        If KiemTraChon Then
            'Kiem tra xem co lua chon nao hay chua?
            Dim i As Short
            ' For an empty list Cuoi is -1, so the loop does not run, i stays 0 > -1, and the
            ' empty-selection message is shown.
            Dim Cuoi As Short = clbHangMuc.Items.Count - 1
            For i = 0 To Cuoi
                If clbHangMuc.GetItemChecked(i) Then Exit For
            Next
            'Neu khong co thi thong bao
            If i > Cuoi Then
                DuocAn = False
                KQ = MessageBox.Show(Me, "Xin bạn hãy chọn ít nhất 1 hạng mục", _
                    "Thông báo!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DuocAn = DuocAnTruoc
                Exit Sub
            End If
        End If

        'Kiem tra xem co can xac nhan truoc khi chap nhan hay khong
        If CanXacNhan Then
            DuocAn = False
            ' No is the default button, so pressing Enter does not confirm. Any answer but Yes
            ' sets Abort, which closes the dialog, and HienThi then applies nothing.
            KQ = MessageBox.Show(Me, "Bạn có chắc chắn XÓA các hạng mục đã chọn không?", _
                "Xác nhận?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                Windows.Forms.MessageBoxDefaultButton.Button2)
            DuocAn = DuocAnTruoc
            If KQ <> DialogResult.Yes Then
                Me.DialogResult = DialogResult.Abort
                Exit Sub
            End If
        End If

        Me.DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    'Huy bo thay doi, thoat thong thuong
    Private Sub cmdHuyBo_Click(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles cmdHuyBo.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    'Chon het hay Bo chon het hang muc
    Friend Sub cmdChonCa_Click(ByVal Sender As Object, ByVal e As System.EventArgs) _
            Handles cmdChonCa.Click, cmdBoCa.Click
        ' One handler serves both buttons: the select-all button ticks every item and the
        ' clear-all button unticks them.
        Dim Chon As Boolean = Sender Is Me.cmdChonCa
        Dim i As Short
        Dim Cuoi As Short = clbHangMuc.Items.Count - 1
        For i = 0 To Cuoi
            clbHangMuc.SetItemChecked(i, Chon)
        Next
    End Sub
#End Region

    'Destructor
    Public Overridable Sub Destructor()
        CongTrinh = Nothing
    End Sub

#Region "frmHienHM methods"
    'Khoi tao va goi frmHienHM
    Public Overridable Sub HienThi(ByRef tsHienHM As ToolStripItem)
        ' The count starts at -1 so it ends equal to the last item index. For example, 4 items
        ' give TongHangMuc 3, and with all 4 ticked TongChon becomes -1 + 4 = 3, so HienHet is
        ' True.
        TongChon = -1
        'Xoa cac phan tu cu trong CheckedListBox
        clbHangMuc.Items.Clear()
        Dim Chay As Short
        Dim HangMuc As cHangMuc
        'Cap nhat du lieu cho CheckedListBox khi bat dau chay chuong trinh cung nhu 
        'khoi tao cac gia tri xung quanh frmHienHM
        For Chay = 0 To CongTrinh.TongHangMuc
            HangMuc = CongTrinh.HangMucs(Chay)
            Me.clbHangMuc.Items.Add(HangMuc.Ten)
            ' Items are added in the same order as HangMucs, so list index Chay maps to work item
            ' Chay, both here and in the write-back loop below.
            clbHangMuc.SetItemChecked(Chay, HangMuc.Hien)
        Next
        'Dat 'Bo dau' trong dat tinh chat truoc khi hien thi
        DatCheDoPhang(tsHienHM)
        'Mo frm
        Me.DialogResult = DialogResult.None
        ' Blocks until OK, Cancel, Abort or a hide on losing focus. Only OK writes the ticks back
        ' into each item's Hien.
        KQ = Me.ShowDialog()
        'Neu nguoi dung bam huy bo
        If KQ <> DialogResult.OK Then Exit Sub

        'Cap nhat thay doi vao CongTrinh
        For Chay = 0 To CongTrinh.TongHangMuc
            HangMuc = CongTrinh.HangMucs(Chay)
            'Cap nhat vao thuoc tinh an 
            HangMuc.Hien = clbHangMuc.GetItemChecked(Chay)
            'Dem so luong hang muc duoc chon
            If HangMuc.Hien Then TongChon += 1
        Next
        HienHet = TongChon = CongTrinh.TongHangMuc
        RaiseEvent DaChonHangMucHien(HienHet)
    End Sub
    ''' <summary>
    ''' Ticks every item with TickChonHM instead of each item's Hien, and only counts the ticks
    ''' without writing them back. When tsHienHM is Nothing, placement is skipped and the form keeps
    ''' its current position settings.
    ''' </summary>
    Public Sub HienThi(ByRef tsHienHM As ToolStripItem, ByRef TickChonHM As Boolean)
        TongChon = -1
        'Xoa cac phan tu cu trong CheckedListBox
        clbHangMuc.Items.Clear()
        Dim Chay As Short
        Dim HangMuc As cHangMuc
        'Cap nhat du lieu cho CheckedListBox khi bat dau chay chuong trinh cung nhu 
        'khoi tao cac gia tri xung quanh frmHienHM
        For Chay = 0 To CongTrinh.TongHangMuc
            HangMuc = CongTrinh.HangMucs(Chay)
            Me.clbHangMuc.Items.Add(HangMuc.Ten)
            clbHangMuc.SetItemChecked(Chay, TickChonHM)
        Next
        'Dat 'Bo dau' trong dat tinh chat truoc khi hien thi
        If Not tsHienHM Is Nothing Then DatCheDoPhang(tsHienHM)
        'Mo frm
        Me.DialogResult = DialogResult.None
        KQ = Me.ShowDialog()
        'Neu nguoi dung bam huy bo
        If KQ <> DialogResult.OK Then Exit Sub

        'Dem so luong duoc chon
        For Chay = 0 To CongTrinh.TongHangMuc
            If clbHangMuc.GetItemChecked(Chay) Then TongChon += 1
        Next
        HienHet = TongChon = CongTrinh.TongHangMuc
        RaiseEvent DaChonHangMucHien(HienHet)
    End Sub

    'Dat che do frm
    Friend Sub DatCheDoPhang(ByRef tsHienHM As ToolStripItem)
        'Dat vi tri cua frm cung kich thuoc theo checkedlistbox
        Dim Location As Point
        'Xu ly dieu kien dau vao duong nhien
        With tsHienHM.Owner
            ' Bounds are in the owner strip's coordinates, so they are converted to screen
            ' coordinates to place the form under the button.
            Location = .PointToScreen(tsHienHM.Bounds.Location)
        End With
        'Dat che do phu hop
        With Me
            'Dat 'Bo dau' trong dat tinh chat cho frm
            .FormBorderStyle = Windows.Forms.FormBorderStyle.None
            .ControlBox = False
            .ShowInTaskbar = False
            .StartPosition = FormStartPosition.Manual
            .Left = Location.X
            .Top = Location.Y + tsHienHM.Height
        End With
        'Sua frm cung kich thuoc voi checkedlistbox
        Dim iTam As Integer = cUtilities.CheckedListBoxWidth(clbHangMuc, MinWidth)
        ' Width comes from the list's needed width (at least MinWidth), capped at MaxWidth, plus
        ' the chrome measured in the constructor.
        If iTam > MaxWidth Then iTam = MaxWidth
        Me.Width = iTam + ChenhRong
        iTam = clbHangMuc.Items.Count
        'Kiem tra xem so luong PT trong clbHangMuc
        If iTam < 5 Then iTam = 5
        ' Row height is taken as 15 with at least 5 rows. For example, 3 items become 5 rows: 17 +
        ' 4 × 15 = 77, plus ChenhCao, capped at MaxHeight.
        iTam = 17 + (iTam - 1) * 15 + ChenhCao
        If iTam > MaxHeight Then iTam = MaxHeight
        Me.Height = iTam
    End Sub

    'Hien thi cac dong tuong ung voi hang muc
    Public Sub HienHangMuc(ByRef Sheet As SheetView, _
            ByRef DongDauHM() As Integer, ByRef DongCuoiHM() As Integer)
        Dim Chay As Short
        If HienHet Then
            ' When everything is shown, one call un-hides the whole block from the first item's
            ' first row to the last item's last row.
            Chay = DongCuoiHM.Length - 1
            Sheet.Rows(DongDauHM(0), DongCuoiHM(Chay)).Visible = True
            Exit Sub
        End If
        ' Both arrays are indexed by item position and must hold at least TongHangMuc + 1 entries.
        ' Rows are hidden or shown from each item's Hien, which only the first HienThi overload
        ' updates.
        For Chay = 0 To CongTrinh.TongHangMuc
            Sheet.Rows(DongDauHM(Chay), DongCuoiHM(Chay)).Visible = _
                    CongTrinh.HangMucs(Chay).Hien
        Next
    End Sub
    Public Sub HienHangMuc(ByRef Sheet As SheetView, _
            ByRef DongDauHM() As Short, ByRef DongCuoiHM() As Short)
        Dim Chay As Short
        If HienHet Then
            Chay = DongCuoiHM.Length - 1
            Sheet.Rows(DongDauHM(0), DongCuoiHM(Chay)).Visible = True
            Exit Sub
        End If
        For Chay = 0 To CongTrinh.TongHangMuc
            Sheet.Rows(DongDauHM(Chay), DongCuoiHM(Chay)).Visible = _
                    CongTrinh.HangMucs(Chay).Hien
        Next
    End Sub

    'Them checkbox cho tuy chon khac
    Public Sub ThemTuyChonKhac(ByRef TenTuyChonKhac As String, _
            Optional ByRef Chon As Boolean = False)
        ' Adds the box only once. Later calls keep the existing box, its text and its checked
        ' state.
        If Not Me.chkTuyChonKhac Is Nothing Then Exit Sub
        Dim OldHeight As Integer = clbHangMuc.Height
        Dim vLocation As New System.Drawing.Point
        vLocation.X = clbHangMuc.Location.X
        vLocation.Y = clbHangMuc.Location.Y + clbHangMuc.Height + 15
        'Dat cac tinh chat cho chk
        chkTuyChonKhac = New CheckBox
        With chkTuyChonKhac
            .Name = "chkTuyChonKhac"
            .AutoSize = True
            .Checked = Chon
            .Text = TenTuyChonKhac
            ' Growing the form would stretch the list, which is anchored on all sides. Its height
            ' is restored below so the added space goes to the checkbox, and the Bottom anchor
            ' keeps the box under the list.
            Me.Height += .Height + 15
            .Location = vLocation
            .Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
            Me.Controls.Add(chkTuyChonKhac)
        End With
        'Tra lai thuoc tinh cu truoc khi thay doi
        clbHangMuc.Height = OldHeight
    End Sub
#End Region

#Region "frmHienHM Events"
    ''' <summary>
    ''' Raised only after OK, carrying whether every item ended up ticked.
    ''' </summary>
    Public Event DaChonHangMucHien(ByVal HienHet As Boolean)
#End Region
End Class
