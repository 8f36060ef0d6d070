Partial Class Form2
    Inherits System.Windows.Forms.Form

       <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponentPart5()


        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.LabDirect.Location = New System.Drawing.Point(2, 0)
        Me.LabDirect.Name = "LabDirect"
        Me.LabDirect.Size = New System.Drawing.Size(187, 16)
        Me.LabDirect.TabIndex = 56
        Me.LabDirect.Text = "Direktauswahl - Datenfeld"
        Me.LabDirect.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanNull
        '
        Me.PanNull.Controls.Add(Me.PanNullLab)
        Me.PanNull.Location = New System.Drawing.Point(657, 614)
        Me.PanNull.Name = "PanNull"
        Me.PanNull.Size = New System.Drawing.Size(180, 26)
        Me.PanNull.TabIndex = 200
        Me.PanNull.TabStop = True
        '
        'PanNullLab
        '
        Me.PanNullLab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanNullLab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanNullLab.Location = New System.Drawing.Point(0, 0)
        Me.PanNullLab.Name = "PanNullLab"
        Me.PanNullLab.Size = New System.Drawing.Size(180, 26)
        Me.PanNullLab.TabIndex = 0
        Me.PanNullLab.Text = "Datensatz laden ..."
        Me.PanNullLab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabFile_Under
        '
        Me.LabFile_Under.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabFile_Under.BackColor = System.Drawing.Color.DarkGray
        Me.LabFile_Under.Location = New System.Drawing.Point(280, 44)
        Me.LabFile_Under.Name = "LabFile_Under"
        Me.LabFile_Under.Size = New System.Drawing.Size(647, 2)
        Me.LabFile_Under.TabIndex = 201
        '
        'CheckUpper
        '
        Me.CheckUpper.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckUpper.AutoSize = True
        Me.CheckUpper.BackColor = System.Drawing.Color.Transparent
        Me.CheckUpper.Location = New System.Drawing.Point(7, 531)
        Me.CheckUpper.Name = "CheckUpper"
        Me.CheckUpper.Size = New System.Drawing.Size(238, 17)
        Me.CheckUpper.TabIndex = 202
        Me.CheckUpper.Text = "Immer große &Anfangsbuchstaben verwenden"
        Me.CheckUpper.UseVisualStyleBackColor = False
        Me.CheckUpper.Visible = False
        '
        'FotoBoxSmall
        '
        Me.FotoBoxSmall.Location = New System.Drawing.Point(182, 4)
        Me.FotoBoxSmall.Name = "FotoBoxSmall"
        Me.FotoBoxSmall.Size = New System.Drawing.Size(46, 44)
        Me.FotoBoxSmall.TabIndex = 203
        Me.FotoBoxSmall.TabStop = False
        '
        'Bez094
        '
        Me.Bez094.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Bez094.BackColor = System.Drawing.Color.Transparent
        Me.Bez094.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez094.ForeColor = System.Drawing.Color.Black
        Me.Bez094.Location = New System.Drawing.Point(276, 526)
        Me.Bez094.Name = "Bez094"
        Me.Bez094.Size = New System.Drawing.Size(23, 40)
        Me.Bez094.TabIndex = 205
        Me.Bez094.Text = "*"
        Me.Bez094.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bez094.Visible = False
        '
        'LabAll
        '
        Me.LabAll.BackColor = System.Drawing.Color.DarkGray
        Me.LabAll.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAll.ForeColor = System.Drawing.Color.White
        Me.LabAll.Image = My.Resources.Resources.dmaske1
        Me.LabAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabAll.Location = New System.Drawing.Point(7, 4)
        Me.LabAll.Name = "LabAll"
        Me.LabAll.Size = New System.Drawing.Size(221, 42)
        Me.LabAll.TabIndex = 206
        Me.LabAll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolDataView
        '
        Me.ToolDataView.AllowMerge = False
        Me.ToolDataView.AutoSize = False
        Me.ToolDataView.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolDataView.CanOverflow = False
        Me.ToolDataView.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolDataView.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolDataView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolDataView3, Me.ToolDataView2, Me.ToolDataView1, Me.ToolDataViewI})
        Me.ToolDataView.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolDataView.Location = New System.Drawing.Point(0, 16)
        Me.ToolDataView.Name = "ToolDataView"
        Me.ToolDataView.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolDataView.Size = New System.Drawing.Size(201, 26)
        Me.ToolDataView.TabIndex = 208
        Me.ToolDataView.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(13, 23)
        Me.ToolStripLabel1.Text = "  "
        '
        'ToolDataView3
        '
        Me.ToolDataView3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolDataView3.ForeColor = System.Drawing.Color.White
        Me.ToolDataView3.Image = CType(resources.GetObject("ToolDataView3.Image"), System.Drawing.Image)
        Me.ToolDataView3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolDataView3.Name = "ToolDataView3"
        Me.ToolDataView3.Size = New System.Drawing.Size(23, 23)
        Me.ToolDataView3.Text = "T3"
        Me.ToolDataView3.ToolTipText = "Nur leere Datenfelder" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "anzeigen ..."
        '
        'ToolDataView2
        '
        Me.ToolDataView2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolDataView2.ForeColor = System.Drawing.Color.White
        Me.ToolDataView2.Image = CType(resources.GetObject("ToolDataView2.Image"), System.Drawing.Image)
        Me.ToolDataView2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolDataView2.Name = "ToolDataView2"
        Me.ToolDataView2.Size = New System.Drawing.Size(23, 23)
        Me.ToolDataView2.Text = "T2"
        Me.ToolDataView2.ToolTipText = "Nur ausgefüllte Datenfelder" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "anzeigen ..."
        '
        'ToolDataView1
        '
        Me.ToolDataView1.AutoSize = False
        Me.ToolDataView1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolDataView1.ForeColor = System.Drawing.Color.White
        Me.ToolDataView1.Image = CType(resources.GetObject("ToolDataView1.Image"), System.Drawing.Image)
        Me.ToolDataView1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolDataView1.Name = "ToolDataView1"
        Me.ToolDataView1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolDataView1.Size = New System.Drawing.Size(23, 23)
        Me.ToolDataView1.Text = "T1"
        Me.ToolDataView1.ToolTipText = "Alle Datenfelder anzeigen ..."
        '
        'ToolDataViewI
        '
        Me.ToolDataViewI.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolDataViewI.AutoSize = False
        Me.ToolDataViewI.BackColor = System.Drawing.Color.Transparent
        Me.ToolDataViewI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolDataViewI.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.ToolDataViewI.Name = "ToolDataViewI"
        Me.ToolDataViewI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolDataViewI.Size = New System.Drawing.Size(106, 23)
        Me.ToolDataViewI.Text = " Alle Felder:"
        Me.ToolDataViewI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolDataViewI.ToolTipText = "Ihre Auswahl ..."
        '
        'LabDirectLine
        '
        Me.LabDirectLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabDirectLine.BackColor = System.Drawing.Color.DarkGray
        Me.LabDirectLine.Location = New System.Drawing.Point(0, 0)
        Me.LabDirectLine.Name = "LabDirectLine"
        Me.LabDirectLine.Size = New System.Drawing.Size(2, 472)
        Me.LabDirectLine.TabIndex = 209
        '
        'LabDirectAnz
        '
        Me.LabDirectAnz.BackColor = System.Drawing.Color.DarkGray
        Me.LabDirectAnz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDirectAnz.ForeColor = System.Drawing.Color.White
        Me.LabDirectAnz.Location = New System.Drawing.Point(136, 0)
        Me.LabDirectAnz.Name = "LabDirectAnz"
        Me.LabDirectAnz.Size = New System.Drawing.Size(51, 16)
        Me.LabDirectAnz.TabIndex = 210
        Me.LabDirectAnz.Text = "00"
        Me.LabDirectAnz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Mad40
        '
        Me.Mad40.Image = My.Resources.Resources.mad_40
        Me.Mad40.Location = New System.Drawing.Point(224, 4)
        Me.Mad40.Name = "Mad40"
        Me.Mad40.Size = New System.Drawing.Size(42, 42)
        Me.Mad40.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Mad40.TabIndex = 211
        Me.Mad40.TabStop = False
        '
        'PanelDirekt
        '
        Me.PanelDirekt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelDirekt.BackColor = System.Drawing.Color.Black
        Me.PanelDirekt.Controls.Add(Me.LabDirectLine)
        Me.PanelDirekt.Controls.Add(Me.LabDirectAnz)
        Me.PanelDirekt.Controls.Add(Me.LabDirect)
        Me.PanelDirekt.Controls.Add(Me.ListFeld)
        Me.PanelDirekt.Controls.Add(Me.ToolDataView)
        Me.PanelDirekt.Location = New System.Drawing.Point(741, 59)
        Me.PanelDirekt.Name = "PanelDirekt"
        Me.PanelDirekt.Size = New System.Drawing.Size(189, 449)
        Me.PanelDirekt.TabIndex = 213
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.But_ESC
        Me.ClientSize = New System.Drawing.Size(944, 571)
        Me.Controls.Add(Me.But_Direkt)
        Me.Controls.Add(Me.PanelDirekt)
        Me.Controls.Add(Me.LabFile_Under)
        Me.Controls.Add(Me.PictureSTA)
        Me.Controls.Add(Me.FotoBoxSmall)
        Me.Controls.Add(Me.LabAll)
        Me.Controls.Add(Me.PanNull)
        Me.Controls.Add(Me.LabelInfo)
        Me.Controls.Add(Me.Bez094)
        Me.Controls.Add(Me.CheckUpper)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.FileTextLab)
        Me.Controls.Add(Me.But_SET)
        Me.Controls.Add(Me.But_ESC)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.FileText)
        Me.Controls.Add(Me.PanelReg3b)
        Me.Controls.Add(Me.Bez092)
        Me.Controls.Add(Me.Panel_Info)
        Me.Controls.Add(Me.PanelReg)
        Me.Controls.Add(Me.Mad40)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " "
        Me.ToolTippN.SetToolTip(Me, "Direktauswahl ein- bzw. ausblenden ...")
        Me.TabOffice.ResumeLayout(False)
        Me.TabOffice.PerformLayout()
        CType(Me.IconMail2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconWeb2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextC.ResumeLayout(False)
        CType(Me.IconFaxG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconTelefonG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconMobilG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPrivat.ResumeLayout(False)
        Me.TabPrivat.PerformLayout()
        CType(Me.IconMail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconWeb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconFaxP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconTelefonP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconMobilP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabFoto.ResumeLayout(False)
        Me.TabFoto.PerformLayout()
        Me.PanelPro.ResumeLayout(False)
        Me.ContextFO.ResumeLayout(False)
        CType(Me.IconShow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FotoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabOther.ResumeLayout(False)
        Me.TabOther.PerformLayout()
        CType(Me.PicBez60, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPost.ResumeLayout(False)
        Me.TabPost.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabLnk.ResumeLayout(False)
        Me.TabLnk.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabBank.ResumeLayout(False)
        Me.TabBank.PerformLayout()
        CType(Me.Pic_IBAN_Go, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabZA.ResumeLayout(False)
        Me.TabZA.PerformLayout()
        CType(Me.PicZA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabZB.ResumeLayout(False)
        Me.TabZB.PerformLayout()
        CType(Me.PicZB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabZC.ResumeLayout(False)
        Me.TabZC.PerformLayout()
        CType(Me.PicZC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Info.ResumeLayout(False)
        Me.Panel_Info.PerformLayout()
        Me.ContextS.ResumeLayout(False)
        Me.PanNull.ResumeLayout(False)
        CType(Me.FotoBoxSmall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolDataView.ResumeLayout(False)
        Me.ToolDataView.PerformLayout()
        CType(Me.Mad40, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDirekt.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

   End Sub

End Class
