<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHienHM
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHienHM))
        Me.clbHangMuc = New System.Windows.Forms.CheckedListBox
        Me.lblHangMuc = New System.Windows.Forms.Label
        Me.cmdHuyBo = New System.Windows.Forms.Button
        Me.cmdXuong = New System.Windows.Forms.Button
        Me.cmdLen = New System.Windows.Forms.Button
        Me.cmdBoCa = New System.Windows.Forms.Button
        Me.cmdChonCa = New System.Windows.Forms.Button
        Me.cmdChapNhan = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'clbHangMuc
        '
        Me.clbHangMuc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbHangMuc.BackColor = System.Drawing.SystemColors.Window
        Me.clbHangMuc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.clbHangMuc.CheckOnClick = True
        Me.clbHangMuc.FormattingEnabled = True
        Me.clbHangMuc.Location = New System.Drawing.Point(6, 35)
        Me.clbHangMuc.Name = "clbHangMuc"
        Me.clbHangMuc.ScrollAlwaysVisible = True
        Me.clbHangMuc.Size = New System.Drawing.Size(488, 362)
        Me.clbHangMuc.TabIndex = 0
        '
        'lblHangMuc
        '
        Me.lblHangMuc.AutoSize = True
        Me.lblHangMuc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHangMuc.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblHangMuc.Location = New System.Drawing.Point(4, 9)
        Me.lblHangMuc.Name = "lblHangMuc"
        Me.lblHangMuc.Size = New System.Drawing.Size(92, 13)
        Me.lblHangMuc.TabIndex = 18
        Me.lblHangMuc.Text = "Hiện hạng mục"
        '
        'cmdHuyBo
        '
        Me.cmdHuyBo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHuyBo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdHuyBo.FlatAppearance.BorderSize = 0
        Me.cmdHuyBo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdHuyBo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHuyBo.Image = My.Resources.Resources.Thoat_Sub_Form
        Me.cmdHuyBo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdHuyBo.Location = New System.Drawing.Point(425, 414)
        Me.cmdHuyBo.Name = "cmdHuyBo"
        Me.cmdHuyBo.Size = New System.Drawing.Size(71, 24)
        Me.cmdHuyBo.TabIndex = 6
        Me.cmdHuyBo.Text = "&Hủy bỏ"
        Me.cmdHuyBo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdHuyBo.UseVisualStyleBackColor = True
        '
        'cmdXuong
        '
        Me.cmdXuong.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdXuong.FlatAppearance.BorderSize = 0
        Me.cmdXuong.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdXuong.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdXuong.Image = My.Resources.Resources.Down
        Me.cmdXuong.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdXuong.Location = New System.Drawing.Point(444, 219)
        Me.cmdXuong.Name = "cmdXuong"
        Me.cmdXuong.Size = New System.Drawing.Size(48, 41)
        Me.cmdXuong.TabIndex = 2
        Me.cmdXuong.Text = "Xuống"
        Me.cmdXuong.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdXuong.UseVisualStyleBackColor = True
        Me.cmdXuong.Visible = False
        '
        'cmdLen
        '
        Me.cmdLen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLen.FlatAppearance.BorderSize = 0
        Me.cmdLen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdLen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLen.Image = My.Resources.Resources.Up
        Me.cmdLen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdLen.Location = New System.Drawing.Point(444, 166)
        Me.cmdLen.Name = "cmdLen"
        Me.cmdLen.Size = New System.Drawing.Size(48, 41)
        Me.cmdLen.TabIndex = 1
        Me.cmdLen.Text = "Lên"
        Me.cmdLen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdLen.UseVisualStyleBackColor = True
        Me.cmdLen.Visible = False
        '
        'cmdBoCa
        '
        Me.cmdBoCa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdBoCa.FlatAppearance.BorderSize = 0
        Me.cmdBoCa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBoCa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBoCa.Image = My.Resources.Resources.BoChon
        Me.cmdBoCa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBoCa.Location = New System.Drawing.Point(115, 414)
        Me.cmdBoCa.Name = "cmdBoCa"
        Me.cmdBoCa.Size = New System.Drawing.Size(113, 24)
        Me.cmdBoCa.TabIndex = 4
        Me.cmdBoCa.Text = "&Bỏ chọn toàn bộ"
        Me.cmdBoCa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBoCa.UseVisualStyleBackColor = True
        '
        'cmdChonCa
        '
        Me.cmdChonCa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdChonCa.FlatAppearance.BorderSize = 0
        Me.cmdChonCa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdChonCa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChonCa.Image = My.Resources.Resources.ChonCauKien
        Me.cmdChonCa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdChonCa.Location = New System.Drawing.Point(5, 414)
        Me.cmdChonCa.Name = "cmdChonCa"
        Me.cmdChonCa.Size = New System.Drawing.Size(102, 24)
        Me.cmdChonCa.TabIndex = 3
        Me.cmdChonCa.Text = "Chọn &toàn bộ"
        Me.cmdChonCa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdChonCa.UseVisualStyleBackColor = True
        '
        'cmdChapNhan
        '
        Me.cmdChapNhan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChapNhan.FlatAppearance.BorderSize = 0
        Me.cmdChapNhan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdChapNhan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChapNhan.Image = My.Resources.Resources.Chon
        Me.cmdChapNhan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdChapNhan.Location = New System.Drawing.Point(327, 414)
        Me.cmdChapNhan.Name = "cmdChapNhan"
        Me.cmdChapNhan.Size = New System.Drawing.Size(89, 24)
        Me.cmdChapNhan.TabIndex = 5
        Me.cmdChapNhan.Text = "&Chấp nhận"
        Me.cmdChapNhan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdChapNhan.UseVisualStyleBackColor = True
        '
        'frmHienHM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdHuyBo
        Me.ClientSize = New System.Drawing.Size(501, 447)
        Me.Controls.Add(Me.cmdXuong)
        Me.Controls.Add(Me.cmdLen)
        Me.Controls.Add(Me.cmdBoCa)
        Me.Controls.Add(Me.cmdChonCa)
        Me.Controls.Add(Me.lblHangMuc)
        Me.Controls.Add(Me.clbHangMuc)
        Me.Controls.Add(Me.cmdHuyBo)
        Me.Controls.Add(Me.cmdChapNhan)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHienHM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdHuyBo As System.Windows.Forms.Button
    Friend WithEvents cmdChapNhan As System.Windows.Forms.Button
    Friend WithEvents cmdBoCa As System.Windows.Forms.Button
    Friend WithEvents cmdChonCa As System.Windows.Forms.Button
    Friend WithEvents cmdXuong As System.Windows.Forms.Button
    Friend WithEvents cmdLen As System.Windows.Forms.Button
    Public WithEvents clbHangMuc As System.Windows.Forms.CheckedListBox
    Public WithEvents lblHangMuc As System.Windows.Forms.Label
End Class
