Partial Class AxisCtlForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AxisCtlForm))
        Me._ReturnOriginButton_6.Size = New System.Drawing.Size(37, 37)
        Me._ReturnOriginButton_6.TabIndex = 25
        Me._ReturnOriginButton_6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ReturnOriginButton_6.UseVisualStyleBackColor = False
        Me._StopButton_6.BackColor = System.Drawing.SystemColors.Control
        Me._StopButton_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._StopButton_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StopButton_6.Image = CType(resources.GetObject("_StopButton_6.Image"), System.Drawing.Image)
        Me._StopButton_6.Location = New System.Drawing.Point(474, 87)
        Me._StopButton_6.Name = "_StopButton_6"
        Me._StopButton_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._StopButton_6.Size = New System.Drawing.Size(37, 37)
        Me._StopButton_6.TabIndex = 8
        Me._StopButton_6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._StopButton_6.UseVisualStyleBackColor = False
        Me._ZeroButton_6.BackColor = System.Drawing.SystemColors.Control
        Me._ZeroButton_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._ZeroButton_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ZeroButton_6.Image = CType(resources.GetObject("_ZeroButton_6.Image"), System.Drawing.Image)
        Me._ZeroButton_6.Location = New System.Drawing.Point(168, 99)
        Me._ZeroButton_6.Name = "_ZeroButton_6"
        Me._ZeroButton_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ZeroButton_6.Size = New System.Drawing.Size(34, 31)
        Me._ZeroButton_6.TabIndex = 7
        Me._ZeroButton_6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ZeroButton_6.UseVisualStyleBackColor = False
        Me._ResetButton_6.BackColor = System.Drawing.SystemColors.Control
        Me._ResetButton_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._ResetButton_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ResetButton_6.Image = CType(resources.GetObject("_ResetButton_6.Image"), System.Drawing.Image)
        Me._ResetButton_6.Location = New System.Drawing.Point(168, 60)
        Me._ResetButton_6.Name = "_ResetButton_6"
        Me._ResetButton_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ResetButton_6.Size = New System.Drawing.Size(34, 31)
        Me._ResetButton_6.TabIndex = 6
        Me._ResetButton_6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ResetButton_6.UseVisualStyleBackColor = False
        Me._FrameAxis_7.BackColor = System.Drawing.SystemColors.Control
        Me._FrameAxis_7.Controls.Add(Me._ReturnOriginButton_7)
        Me._FrameAxis_7.Controls.Add(Me._Frame8_7)
        Me._FrameAxis_7.Controls.Add(Me._Frame7_7)
        Me._FrameAxis_7.Controls.Add(Me._StopButton_7)
        Me._FrameAxis_7.Controls.Add(Me._ZeroButton_7)
        Me._FrameAxis_7.Controls.Add(Me._ResetButton_7)
        Me._FrameAxis_7.Controls.Add(Me._Frame3_7)
        Me._FrameAxis_7.Controls.Add(Me._Frame2_7)
        Me._FrameAxis_7.Controls.Add(Me._Frame6_7)
        Me._FrameAxis_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameAxis_7.Location = New System.Drawing.Point(573, 438)
        Me._FrameAxis_7.Name = "_FrameAxis_7"
        Me._FrameAxis_7.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameAxis_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameAxis_7.Size = New System.Drawing.Size(568, 136)
        Me._FrameAxis_7.TabIndex = 142
        Me._FrameAxis_7.TabStop = False
        Me._ReturnOriginButton_7.BackColor = System.Drawing.SystemColors.Control
        Me._ReturnOriginButton_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._ReturnOriginButton_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ReturnOriginButton_7.Image = CType(resources.GetObject("_ReturnOriginButton_7.Image"), System.Drawing.Image)
        Me._ReturnOriginButton_7.Location = New System.Drawing.Point(522, 87)
        Me._ReturnOriginButton_7.Name = "_ReturnOriginButton_7"
        Me._ReturnOriginButton_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ReturnOriginButton_7.Size = New System.Drawing.Size(37, 37)
        Me._ReturnOriginButton_7.TabIndex = 25
        Me._ReturnOriginButton_7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ReturnOriginButton_7.UseVisualStyleBackColor = False
        Me._StopButton_7.BackColor = System.Drawing.SystemColors.Control
        Me._StopButton_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._StopButton_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StopButton_7.Image = CType(resources.GetObject("_StopButton_7.Image"), System.Drawing.Image)
        Me._StopButton_7.Location = New System.Drawing.Point(474, 87)
        Me._StopButton_7.Name = "_StopButton_7"
        Me._StopButton_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._StopButton_7.Size = New System.Drawing.Size(37, 37)
        Me._StopButton_7.TabIndex = 8
        Me._StopButton_7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._StopButton_7.UseVisualStyleBackColor = False
        Me._ZeroButton_7.BackColor = System.Drawing.SystemColors.Control
        Me._ZeroButton_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._ZeroButton_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ZeroButton_7.Image = CType(resources.GetObject("_ZeroButton_7.Image"), System.Drawing.Image)
        Me._ZeroButton_7.Location = New System.Drawing.Point(168, 99)
        Me._ZeroButton_7.Name = "_ZeroButton_7"
        Me._ZeroButton_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ZeroButton_7.Size = New System.Drawing.Size(34, 31)
        Me._ZeroButton_7.TabIndex = 7
        Me._ZeroButton_7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ZeroButton_7.UseVisualStyleBackColor = False
        Me._ResetButton_7.BackColor = System.Drawing.SystemColors.Control
        Me._ResetButton_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._ResetButton_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ResetButton_7.Image = CType(resources.GetObject("_ResetButton_7.Image"), System.Drawing.Image)
        Me._ResetButton_7.Location = New System.Drawing.Point(168, 60)
        Me._ResetButton_7.Name = "_ResetButton_7"
        Me._ResetButton_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ResetButton_7.Size = New System.Drawing.Size(34, 31)
        Me._ResetButton_7.TabIndex = 6
        Me._ResetButton_7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ResetButton_7.UseVisualStyleBackColor = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1144, 614)
        Me.Controls.Add(Me._FrameAxis_7)
        Me.Controls.Add(Me._FrameAxis_6)
        Me.Controls.Add(Me._FrameAxis_5)
        Me.Controls.Add(Me._FrameAxis_4)
        Me.Controls.Add(Me._FrameAxis_0)
        Me.Controls.Add(Me._FrameAxis_3)
        Me.Controls.Add(Me._FrameAxis_2)
        Me.Controls.Add(Me._FrameAxis_1)
        Me.Controls.Add(Me.EndButton)
        Me.Controls.Add(Me.LabelErr)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(249, 41)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AxisCtlForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AxisControl"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me._FrameAxis_0.ResumeLayout(False)
        Me._Frame6_0.ResumeLayout(False)
        Me._Frame8_0.ResumeLayout(False)
        Me._Frame7_0.ResumeLayout(False)
        Me._Frame5_0.ResumeLayout(False)
        Me._Frame5_0.PerformLayout()
        Me._Frame4_0.ResumeLayout(False)
        Me._Frame4_0.PerformLayout()
        Me._FrameOpenClose_0.ResumeLayout(False)
        Me._Frame3_0.ResumeLayout(False)
        Me._Frame3_0.PerformLayout()
        Me._Frame2_0.ResumeLayout(False)
        Me._Frame2_0.PerformLayout()
        Me._FrameStep_0.ResumeLayout(False)
        Me._FrameStep_0.PerformLayout()
        Me._FrameVolt_0.ResumeLayout(False)
        Me._FrameVolt_0.PerformLayout()
        Me._FrameAxis_3.ResumeLayout(False)
        Me._Frame2_3.ResumeLayout(False)
        Me._Frame2_3.PerformLayout()
        Me._Frame3_3.ResumeLayout(False)
        Me._Frame3_3.PerformLayout()
        Me._Frame6_3.ResumeLayout(False)
        Me._Frame7_3.ResumeLayout(False)
        Me._Frame4_3.ResumeLayout(False)
        Me._Frame4_3.PerformLayout()
        Me._Frame5_3.ResumeLayout(False)
        Me._Frame5_3.PerformLayout()
        Me._FrameOpenClose_3.ResumeLayout(False)
        Me._Frame8_3.ResumeLayout(False)
        Me._FrameStep_3.ResumeLayout(False)
        Me._FrameStep_3.PerformLayout()
        Me._FrameVolt_3.ResumeLayout(False)
        Me._FrameVolt_3.PerformLayout()
        Me._FrameAxis_2.ResumeLayout(False)
        Me._Frame2_2.ResumeLayout(False)
        Me._Frame2_2.PerformLayout()
        Me._Frame3_2.ResumeLayout(False)
        Me._Frame3_2.PerformLayout()
        Me._Frame6_2.ResumeLayout(False)
        Me._Frame7_2.ResumeLayout(False)
        Me._Frame4_2.ResumeLayout(False)
        Me._Frame4_2.PerformLayout()
        Me._Frame5_2.ResumeLayout(False)
        Me._Frame5_2.PerformLayout()
        Me._FrameOpenClose_2.ResumeLayout(False)
        Me._Frame8_2.ResumeLayout(False)
        Me._FrameStep_2.ResumeLayout(False)
        Me._FrameStep_2.PerformLayout()
        Me._FrameVolt_2.ResumeLayout(False)
        Me._FrameVolt_2.PerformLayout()
        Me._FrameAxis_1.ResumeLayout(False)
        Me._Frame2_1.ResumeLayout(False)
        Me._Frame2_1.PerformLayout()
        Me._Frame3_1.ResumeLayout(False)
        Me._Frame3_1.PerformLayout()
        Me._Frame7_1.ResumeLayout(False)
        Me._Frame4_1.ResumeLayout(False)
        Me._Frame4_1.PerformLayout()
        Me._Frame5_1.ResumeLayout(False)
        Me._Frame5_1.PerformLayout()
        Me._FrameOpenClose_1.ResumeLayout(False)
        Me._Frame8_1.ResumeLayout(False)
        Me._Frame6_1.ResumeLayout(False)
        Me._FrameStep_1.ResumeLayout(False)
        Me._FrameStep_1.PerformLayout()
        Me._FrameVolt_1.ResumeLayout(False)
        Me._FrameVolt_1.PerformLayout()
        Me._Frame2_4.ResumeLayout(False)
        Me._Frame2_4.PerformLayout()
        Me._Frame2_5.ResumeLayout(False)
        Me._Frame2_5.PerformLayout()
        Me._Frame2_6.ResumeLayout(False)
        Me._Frame2_6.PerformLayout()
        Me._Frame2_7.ResumeLayout(False)
        Me._Frame2_7.PerformLayout()
        Me._Frame3_4.ResumeLayout(False)
        Me._Frame3_4.PerformLayout()
        Me._Frame3_5.ResumeLayout(False)
        Me._Frame3_5.PerformLayout()
        Me._Frame3_6.ResumeLayout(False)
        Me._Frame3_6.PerformLayout()
        Me._Frame3_7.ResumeLayout(False)
        Me._Frame3_7.PerformLayout()
        Me._Frame4_4.ResumeLayout(False)
        Me._Frame4_4.PerformLayout()
        Me._Frame4_5.ResumeLayout(False)
        Me._Frame4_5.PerformLayout()
        Me._Frame4_6.ResumeLayout(False)
        Me._Frame4_6.PerformLayout()
        Me._Frame4_7.ResumeLayout(False)
        Me._Frame4_7.PerformLayout()
        Me._Frame5_4.ResumeLayout(False)
        Me._Frame5_4.PerformLayout()
        Me._Frame5_5.ResumeLayout(False)
        Me._Frame5_5.PerformLayout()
        Me._Frame5_6.ResumeLayout(False)
        Me._Frame5_6.PerformLayout()
        Me._Frame5_7.ResumeLayout(False)
        Me._Frame5_7.PerformLayout()
        Me._Frame6_4.ResumeLayout(False)
        Me._Frame6_5.ResumeLayout(False)
        Me._Frame6_6.ResumeLayout(False)
        Me._Frame6_7.ResumeLayout(False)
        Me._Frame7_4.ResumeLayout(False)
        Me._Frame7_5.ResumeLayout(False)
        Me._Frame7_6.ResumeLayout(False)
        Me._Frame7_7.ResumeLayout(False)
        Me._Frame8_4.ResumeLayout(False)
        Me._Frame8_5.ResumeLayout(False)
        Me._Frame8_6.ResumeLayout(False)
        Me._Frame8_7.ResumeLayout(False)
        Me._FrameAxis_4.ResumeLayout(False)
        Me._FrameAxis_5.ResumeLayout(False)
        Me._FrameAxis_6.ResumeLayout(False)
        Me._FrameAxis_7.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
