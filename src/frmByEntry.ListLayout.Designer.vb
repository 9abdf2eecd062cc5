Partial Class frmByEntry
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmByEntry))
        '
        'ExpandableSplitter1
        '
        Me.ExpandableSplitter1.TabIndex = 8
        Me.ExpandableSplitter1.TabStop = False
        '
        'pnl_jd_ib
        '
        Me.pnl_jd_ib.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_jd_ib.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_jd_ib.Controls.Add(Me.btn_Pnlwidth)
        Me.pnl_jd_ib.Controls.Add(Me.pnl_sub_jb)
        Me.pnl_jd_ib.Controls.Add(Me.GroupPanel2)
        Me.pnl_jd_ib.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_jd_ib.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl_jd_ib.Location = New System.Drawing.Point(0, 0)
        Me.pnl_jd_ib.Name = "pnl_jd_ib"
        Me.pnl_jd_ib.Size = New System.Drawing.Size(357, 585)
        Me.pnl_jd_ib.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_jd_ib.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnl_jd_ib.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnl_jd_ib.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_jd_ib.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_jd_ib.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnl_jd_ib.Style.GradientAngle = 90
        Me.pnl_jd_ib.TabIndex = 4
        Me.pnl_jd_ib.Text = "환자리스트"
        '
        'btn_Pnlwidth
        '
        Me.btn_Pnlwidth.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Pnlwidth.BackColor = System.Drawing.Color.Transparent
        Me.btn_Pnlwidth.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btn_Pnlwidth.Location = New System.Drawing.Point(328, 7)
        Me.btn_Pnlwidth.Name = "btn_Pnlwidth"
        Me.btn_Pnlwidth.Size = New System.Drawing.Size(23, 20)
        Me.btn_Pnlwidth.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Pnlwidth.Symbol = ChrW(61584)
        Me.btn_Pnlwidth.SymbolSize = 15.0!
        Me.btn_Pnlwidth.TabIndex = 0
        '
        'pnl_sub_jb
        '
        Me.pnl_sub_jb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnl_sub_jb.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_sub_jb.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_sub_jb.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_sub_jb.Location = New System.Drawing.Point(5, 31)
        Me.pnl_sub_jb.Name = "pnl_sub_jb"
        Me.pnl_sub_jb.Size = New System.Drawing.Size(346, 549)
        Me.pnl_sub_jb.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_sub_jb.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnl_sub_jb.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnl_sub_jb.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_sub_jb.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_sub_jb.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnl_sub_jb.Style.GradientAngle = 90
        Me.pnl_sub_jb.TabIndex = 5
        Me.pnl_sub_jb.Text = "PanelEx8"
        '
        'GroupPanel2
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel2.Controls.Add(Me.chk_spglist5)
        Me.GroupPanel2.Controls.Add(Me.chk_spglist4)
        Me.GroupPanel2.Controls.Add(Me.chk_spglist3)
        Me.GroupPanel2.Controls.Add(Me.chk_spglist2)
        Me.GroupPanel2.Controls.Add(Me.chk_spglist1)
        Me.GroupPanel2.Controls.Add(Me.chk_spglist0)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel2.Location = New System.Drawing.Point(5, 4)
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Size = New System.Drawing.Size(311, 23)
        ' 
        ' 
        ' 
        Me.GroupPanel2.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 4
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        ' 
        ' 
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        ' 
        ' 
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.TabIndex = 69
        '
        'chk_spglist5
        '
        Me.chk_spglist5.AutoSize = True
        '
        ' 
        ' 
        Me.chk_spglist5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_spglist5.Dock = System.Windows.Forms.DockStyle.Left
        Me.chk_spglist5.Location = New System.Drawing.Point(255, 0)
        Me.chk_spglist5.Name = "chk_spglist5"
        Me.chk_spglist5.Size = New System.Drawing.Size(52, 16)
        Me.chk_spglist5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_spglist5.TabIndex = 70
        Me.chk_spglist5.Text = "DNR"
        '
        'chk_spglist4
        '
        Me.chk_spglist4.AutoSize = True
        '
        ' 
        ' 
        Me.chk_spglist4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_spglist4.Dock = System.Windows.Forms.DockStyle.Left
        Me.chk_spglist4.Location = New System.Drawing.Point(204, 0)
        Me.chk_spglist4.Name = "chk_spglist4"
        Me.chk_spglist4.Size = New System.Drawing.Size(51, 18)
        Me.chk_spglist4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_spglist4.TabIndex = 70
        Me.chk_spglist4.Text = "억제"
        '
        'chk_spglist3
        '
        Me.chk_spglist3.AutoSize = True
        '
        ' 
        ' 
        Me.chk_spglist3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_spglist3.Dock = System.Windows.Forms.DockStyle.Left
        Me.chk_spglist3.Location = New System.Drawing.Point(153, 0)
        Me.chk_spglist3.Name = "chk_spglist3"
        Me.chk_spglist3.Size = New System.Drawing.Size(51, 18)
        Me.chk_spglist3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_spglist3.TabIndex = 70
        Me.chk_spglist3.Text = "감염"
        '
        'chk_spglist2
        '
        Me.chk_spglist2.AutoSize = True
        '
        ' 
        ' 
        Me.chk_spglist2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_spglist2.Dock = System.Windows.Forms.DockStyle.Left
        Me.chk_spglist2.Location = New System.Drawing.Point(102, 0)
        Me.chk_spglist2.Name = "chk_spglist2"
        Me.chk_spglist2.Size = New System.Drawing.Size(51, 18)
        Me.chk_spglist2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_spglist2.TabIndex = 70
        Me.chk_spglist2.Text = "욕창"
        '
        'chk_spglist1
        '
        Me.chk_spglist1.AutoSize = True
        '
        ' 
        ' 
        Me.chk_spglist1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_spglist1.Dock = System.Windows.Forms.DockStyle.Left
        Me.chk_spglist1.Location = New System.Drawing.Point(51, 0)
        Me.chk_spglist1.Name = "chk_spglist1"
        Me.chk_spglist1.Size = New System.Drawing.Size(51, 18)
        Me.chk_spglist1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_spglist1.TabIndex = 71
        Me.chk_spglist1.Text = "통증"
        '
        'chk_spglist0
        '
        Me.chk_spglist0.AutoSize = True
        '
        ' 
        ' 
        Me.chk_spglist0.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_spglist0.Dock = System.Windows.Forms.DockStyle.Left
        Me.chk_spglist0.Location = New System.Drawing.Point(0, 0)
        Me.chk_spglist0.Name = "chk_spglist0"
        Me.chk_spglist0.Size = New System.Drawing.Size(51, 18)
        Me.chk_spglist0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_spglist0.TabIndex = 70
        Me.chk_spglist0.Text = "낙상"
        '
        'Menu1
        '
        Me.Menu1.BackColor = System.Drawing.Color.White
        Me.Menu1.CanViewMediInfoFunc = Nothing
        Me.Menu1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Menu1.Location = New System.Drawing.Point(0, 86)
        Me.Menu1.Name = "Menu1"
        Me.Menu1.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Menu1.Size = New System.Drawing.Size(33, 776)
        Me.Menu1.TabIndex = 108
        '
        'tClickCaller
        '
        Me.tClickCaller.Kind = pelnodexControls.TClickCaller.TClickKind.ByEntryCharMng
        Me.tClickCaller.ParentForm = Me
        '
        'frmByEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 862)
        Me.Controls.Add(Me.pnl_Form)
        Me.Controls.Add(Me.Menu1)
        Me.Controls.Add(Me.pnl_Top)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1280, 900)
        Me.Name = "frmByEntry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "병동등록"
        CType(AdmissionDatePicker, System.ComponentModel.ISupportInitialize).EndInit()
        pnl_Top.ResumeLayout(False)
        PanelEx6.ResumeLayout(False)
        CType(tab_MainInfo, System.ComponentModel.ISupportInitialize).EndInit()
        tab_MainInfo.ResumeLayout(False)
        SuperTabControlPanel27.ResumeLayout(False)
        SuperTabControlPanel27.PerformLayout()
        CType(ContextMenuBar1, System.ComponentModel.ISupportInitialize).EndInit()
        pnlPState.ResumeLayout(False)
        pnlPState.PerformLayout()
        SuperTabControlPanel28.ResumeLayout(False)
        CMSJuminOpen.ResumeLayout(False)
        PanelEx2.ResumeLayout(False)
        pnl_sub1.ResumeLayout(False)
        FlowLayoutPanel1.ResumeLayout(False)
        pnl_SKcode.ResumeLayout(False)
        pnl_sub2.ResumeLayout(False)
        pnlSetting.ResumeLayout(False)
        pnlSetting.PerformLayout()
        CType(pnlHistorySet, System.ComponentModel.ISupportInitialize).EndInit()
        pnlHistorySet.ResumeLayout(False)
        pnlHistorySet.PerformLayout()
        CType(cmbHistorySet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(sTab_etc, System.ComponentModel.ISupportInitialize).EndInit()
        sTab_etc.ResumeLayout(False)
        SuperTabControlPanel15.ResumeLayout(False)
        TableLayoutPanel1.ResumeLayout(False)
        SuperTabControlPanel24.ResumeLayout(False)
        SuperTabControlPanel24.PerformLayout()
        CType(OpenDateInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        PanelEx4.ResumeLayout(False)
        pnl_Form.ResumeLayout(False)
        pnl_Main.ResumeLayout(False)
        CType(sTab_Main, System.ComponentModel.ISupportInitialize).EndInit()
        sTab_Main.ResumeLayout(False)
        SuperTabControlPanel4.ResumeLayout(False)
        Pnl_NurseRecord.ResumeLayout(False)
        sPnl_NurseCode.ResumeLayout(False)
        PanelEx9.ResumeLayout(False)
        PanelEx10.ResumeLayout(False)
        CType(sTab_Record, System.ComponentModel.ISupportInitialize).EndInit()
        sTab_Record.ResumeLayout(False)
        SuperTabControlPanel1.ResumeLayout(False)
        SuperTabControlPanel2.ResumeLayout(False)
        CType(stab_Ns, System.ComponentModel.ISupportInitialize).EndInit()
        stab_Ns.ResumeLayout(False)
        SuperTabControlPanel3.ResumeLayout(False)
        pnl_Prescription.ResumeLayout(False)
        sPnl_History.ResumeLayout(False)
        PanelEx5.ResumeLayout(False)
        CType(sTab_CodeSearch, System.ComponentModel.ISupportInitialize).EndInit()
        sTab_CodeSearch.ResumeLayout(False)
        SuperTabControlPanel36.ResumeLayout(False)
        CType(AdvTree1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(sTab_Records, System.ComponentModel.ISupportInitialize).EndInit()
        sTab_Records.ResumeLayout(False)
        pnl_jd_ib.ResumeLayout(False)
        GroupPanel2.ResumeLayout(False)
        GroupPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
