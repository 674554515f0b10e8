Imports DtEngine
Imports FarPoint.Win.Spread

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test plays the host: a window with a toolbar button, a cCongTrinh, a frmHienHM opened with
''' HienThi; the user's clicks run from a timer inside the dialog's modal loop.
''' </summary>
Public Class frmHienHMTests
    Implements IDisposable
    ''' <summary>
    ''' The host window is shown in the constructor so that the toolbar button has a real screen
    ''' position, which Job1 compares against the dialog's bounds.
    ''' </summary>
    Private ChuNha As New Form
    Private tsHienHM As New ToolStripButton("Hiện hạng mục")
    Private CongTrinh As New cCongTrinh
    ''' <summary>
    ''' It is declared WithEvents so that each DaChonHangMucHien raise lands in SuKien. The tests
    ''' expect one entry per accepted choice, and none after cancel, abort or lost focus.
    ''' </summary>
    Private WithEvents frm As New frmHienHM
    Private SuKien As New List(Of Boolean)
    ''' <summary>
    ''' It is Shared because the Tick lambda in the Shared KhiMo writes it. An exception inside the
    ''' modal loop never reaches the test method, so it is parked here for Dispose.
    ''' </summary>
    Private Shared Loi As Exception

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test starts with a fresh host, project
    ''' and dialog. Only "Mái" starts hidden, so the flags begin as True,True,False.
    ''' </summary>
    Sub New()
        Dim ts As New ToolStrip
        ts.Items.Add(tsHienHM)
        ChuNha.Controls.Add(ts)
        ChuNha.Show()
        For Each Ten As String In New String() {"Móng", "Cột", "Mái"}
            CongTrinh.HangMucs.Add(New cHangMuc With {.Ten = Ten, .Hien = Ten <> "Mái"})
        Next
        frm.CongTrinh = CongTrinh
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
        ChuNha.Dispose()
        ' Throwing after both forms are disposed fails the test without leaving windows open. Loi
        ' is cleared by each KhiMo call, so only a fault from the latest step counts.
        If Loi IsNot Nothing Then Throw New Exception("Loi khi mo", Loi)
    End Sub

    Private Sub frm_DaChonHangMucHien(ByVal HienHet As Boolean) Handles frm.DaChonHangMucHien
        SuKien.Add(HienHet)
    End Sub

    ' Runs Buoc once the modal loop that is about to start is running. A fault in it closes every
    ' dialog and fails the test in Dispose.
    Private Shared Sub KhiMo(ByVal Buoc As Action)
        ' This WinForms timer ticks on the UI thread. Its first tick can only be handled once the
        ' caller returns and the dialog's message loop is pumping, so Buoc runs inside that loop.
        Dim t As New Timer With {.Interval = 300}
        Loi = Nothing
        AddHandler t.Tick, Sub()
                               ' The timer is stopped first so that Buoc runs once, even if it
                               ' pumps messages or outlasts the interval.
                               t.Stop()
                               Try
                                   Buoc()
                               Catch ex As Exception
                                   Loi = ex
                                   ' Setting DialogResult on each modally shown form ends its
                                   ' loop. The pending HienThi call then returns and the test
                                   ' reaches Dispose instead of hanging.
                                   For Each f As Form In Application.OpenForms
                                       f.DialogResult = DialogResult.Cancel
                                   Next
                               End Try
                           End Sub
        t.Start()
    End Sub

    ' The box takes focus from the dialog, as a window manager would tell it, then is answered
    ' with the button named Nut; its caption goes to TieuDe.
    Private Sub TraLoi(ByVal Nut As String, ByVal TieuDe As List(Of String))
        ' TraLoi is called from inside a step, so its timer is armed before that step's next click
        ' opens a message box. It then ticks within the box's own modal loop. In Job4, TraLoi runs
        ' and then cmdChapNhan is clicked, so the box that click opens gets its answer about 300
        ' ms later.
        KhiMo(Sub()
                  MatTieuDiem()
                  For Each f As Form In Application.OpenForms
                      ' Any open form other than the dialog and the host is taken to be the
                      ' message box.
                      If f Is frm OrElse f Is ChuNha Then Continue For
                      TieuDe.Add(f.Text)
                      ' "&" is stripped because captions may carry mnemonic markers. First throws
                      ' if no button matches, and KhiMo turns that into a test failure.
                      f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = Nut).PerformClick()
                      Exit Sub
                  Next
              End Sub)
    End Sub

    ' Bare Xvfb has no window manager to move activation, so the tests raise Deactivate as a
    ' click on another window would.
    Private Sub MatTieuDiem()
        ' Reflection is needed because OnDeactivate is Protected. Invoking it raises Deactivate on
        ' frm just as a real focus change would.
        GetType(Form).GetMethod("OnDeactivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, New Object() {EventArgs.Empty})
    End Sub

    Private Function Hien() As String
        ' Gives the Hien flags in list order, for example "True,False,False".
        Return String.Join(",", CongTrinh.HangMucs.Select(Function(h) h.Hien))
    End Function

    <Fact>
    Sub Job1_OkWritesTicksBackAndCancelChangesNothing()
        Dim ViTri As Drawing.Rectangle
        Dim HienLuc As Boolean, Tick As String = Nothing
        ' The ticks must mirror Hien. Unticking index 1 and pressing OK should turn
        ' True,True,False into True,False,False with HienHet False.
        KhiMo(Sub()
                  HienLuc = frm.clbHangMuc.Visible AndAlso frm.cmdChapNhan.Image IsNot Nothing
                  ViTri = frm.Bounds
                  Tick = String.Join(",", Enumerable.Range(0, 3).Select(Function(i) frm.clbHangMuc.GetItemChecked(i)))
                  frm.clbHangMuc.SetItemChecked(1, False)
                  frm.cmdChapNhan.PerformClick()
              End Sub)
        frm.HienThi(tsHienHM)
        Assert.True(HienLuc)
        Assert.Equal("True,True,False", Tick)
        Dim NutTrenManHinh = tsHienHM.Owner.PointToScreen(tsHienHM.Bounds.Location)
        ' The dialog is expected to open with its top-left corner at the button's bottom-left
        ' corner on screen.
        Assert.Equal(New Drawing.Point(NutTrenManHinh.X, NutTrenManHinh.Y + tsHienHM.Height), ViTri.Location)
        Assert.Equal(cUtilities.CheckedListBoxWidth(frm.clbHangMuc, frm.MinWidth) + frm.ChenhRong, ViTri.Width)
        Assert.Equal("True,False,False", Hien())
        Assert.False(frm.HienHet)
        Assert.Equal(New Boolean() {False}, SuKien)

        ' Cancel after ticking all must leave the flags alone and raise nothing, so SuKien keeps
        ' its single entry.
        KhiMo(Sub()
                  frm.cmdChonCa.PerformClick()
                  frm.cmdHuyBo.PerformClick()
              End Sub)
        frm.HienThi(tsHienHM)
        Assert.Equal("True,False,False", Hien())
        Assert.Single(SuKien)
    End Sub

    <Fact>
    Sub Job2_TickAllFormCountsOnlyAndKeepsPlace()
        ' With a manual position and tick-all, the dialog should stay at 50,60 and tick all three
        ' items. OK then reports HienHet True while the Hien flags stay as they were.
        frm.StartPosition = FormStartPosition.Manual
        frm.Location = New Drawing.Point(50, 60)
        Dim ViTri As Drawing.Point, SoTick As Integer
        KhiMo(Sub()
                  ViTri = frm.Location
                  SoTick = frm.clbHangMuc.CheckedItems.Count
                  frm.cmdChapNhan.PerformClick()
              End Sub)
        frm.HienThi(Nothing, True)
        Assert.Equal(New Drawing.Point(50, 60), ViTri)
        Assert.Equal(3, SoTick)
        Assert.True(frm.HienHet)
        Assert.Equal(New Boolean() {True}, SuKien)
        Assert.Equal("True,True,False", Hien())
    End Sub

    <Fact>
    Sub Job3_TickAllAndUntickAllButtons()
        Dim SoTick As New List(Of Integer)
        KhiMo(Sub()
                  frm.cmdChonCa.PerformClick()
                  SoTick.Add(frm.clbHangMuc.CheckedItems.Count)
                  frm.cmdBoCa.PerformClick()
                  SoTick.Add(frm.clbHangMuc.CheckedItems.Count)
                  frm.cmdHuyBo.PerformClick()
              End Sub)
        frm.HienThi(tsHienHM)
        Assert.Equal(New Integer() {3, 0}, SoTick)
    End Sub

    <Fact>
    Sub Job4_OkNeedsOneTickAndNoToTheQuestionAborts()
        Dim ThongBao As New List(Of String), VanMo As Boolean
        KhiMo(Sub()
                  ' OK with nothing ticked should raise a "Thông báo!" box and leave the dialog
                  ' open.
                  frm.cmdBoCa.PerformClick()
                  TraLoi("OK", ThongBao)
                  frm.cmdChapNhan.PerformClick()
                  VanMo = frm.Visible
                  frm.cmdHuyBo.PerformClick()
              End Sub)
        frm.HienThi(tsHienHM)
        Assert.Equal(New String() {"Thông báo!"}, ThongBao)
        Assert.True(VanMo)

        ' With CanXacNhan set, OK asks "Xác nhận?". Answering No should give Abort and change
        ' nothing.
        frm.CanXacNhan = True
        KhiMo(Sub()
                  frm.cmdChonCa.PerformClick()
                  TraLoi("No", ThongBao)
                  frm.cmdChapNhan.PerformClick()
              End Sub)
        frm.HienThi(tsHienHM)
        Assert.Equal(New String() {"Thông báo!", "Xác nhận?"}, ThongBao)
        Assert.Equal(DialogResult.Abort, frm.DialogResult)
        Assert.Equal("True,True,False", Hien())
        Assert.Empty(SuKien)
    End Sub

    <Fact>
    Sub Job5_LosingFocusHidesAndAppliesNothing()
        ' Losing focus should hide the dialog, re-enable the host and apply none of the ticks.
        KhiMo(Sub()
                  frm.cmdChonCa.PerformClick()
                  MatTieuDiem()
              End Sub)
        frm.HienThi(tsHienHM)
        Assert.False(frm.Visible)
        Assert.True(ChuNha.Enabled)
        Assert.Equal("True,True,False", Hien())
        Assert.Empty(SuKien)
    End Sub

    <Fact>
    Sub Job6_SheetRowsFollowEachItem()
        ' Items own rows 0-1, 2-4 and 5-6, and their flags become True,False,True, which gives
        ' TTFFFTT.
        Dim Sheet As New SheetView
        CongTrinh.HangMucs(1).Hien = False
        CongTrinh.HangMucs(2).Hien = True
        frm.HienHangMuc(Sheet, New Integer() {0, 2, 5}, New Integer() {1, 4, 6})
        Assert.Equal("TTFFFTT", String.Concat(Enumerable.Range(0, 7).Select(Function(i) If(Sheet.Rows(i, i).Visible, "T", "F"))))
        Dim ShortSheet As New SheetView
        ' The Short arrays show that row bounds are also accepted as Short.
        frm.HienHangMuc(ShortSheet, New Short() {0, 2, 5}, New Short() {1, 4, 6})
        Assert.False(ShortSheet.Rows(2, 4).Visible)
        Assert.True(ShortSheet.Rows(5, 6).Visible)
        ' Once HienHet is set, every row 0-6 should show whatever the flags say.
        frm.HienHet = True
        frm.HienHangMuc(Sheet, New Integer() {0, 2, 5}, New Integer() {1, 4, 6})
        Assert.True(Sheet.Rows(0, 6).Visible)
    End Sub

    <Fact>
    Sub Job7_ExtraOptionAddedOnceAndReadAfterClose()
        frm.ThemTuyChonKhac("Ghi nhớ")
        ' The second call must be ignored: one CheckBox only, keeping the first text.
        frm.ThemTuyChonKhac("Khác", True)
        KhiMo(Sub()
                  frm.chkTuyChonKhac.Checked = True
                  frm.cmdChapNhan.PerformClick()
              End Sub)
        frm.HienThi(tsHienHM)
        Assert.Single(frm.Controls.OfType(Of CheckBox))
        Assert.Equal("Ghi nhớ", frm.chkTuyChonKhac.Text)
        Assert.True(frm.chkTuyChonKhac.Checked)
    End Sub

    <Fact>
    Sub Job8_DestructorDropsCongTrinh()
        frm.Destructor()
        Assert.Null(frm.CongTrinh)
    End Sub

    <Fact>
    Sub CheckedListBoxWidth_FitsWidestItemButNeverBelowMinimum()
        frm.clbHangMuc.Items.AddRange(New Object() {"A", "B"})
        ' Two one-letter items measure far below 200, so MinWidth decides the result.
        Assert.Equal(200, cUtilities.CheckedListBoxWidth(frm.clbHangMuc, 200))
        Dim Dai As String = New String("W"c, 60)
        frm.clbHangMuc.Items.Add(Dai)
        Dim Rong As Integer = cUtilities.CheckedListBoxWidth(frm.clbHangMuc, 50)
        ' The result also adds the check box and border on top of the text and scroll bar, so it
        ' must exceed their sum.
        Assert.True(Rong > TextRenderer.MeasureText(Dai, frm.clbHangMuc.Font).Width + SystemInformation.VerticalScrollBarWidth)
    End Sub
End Class
