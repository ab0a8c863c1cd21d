Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'tsmiTool
        '
        Me.tsmiTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiRemoteConfig, Me.tsmiUpgradeFirmware})
        Me.tsmiTool.Name = "tsmiTool"
        Me.tsmiTool.Size = New System.Drawing.Size(43, 20)
        Me.tsmiTool.Text = "&Tool"
        '
        'tsmiRemoteConfig
        '
        Me.tsmiRemoteConfig.Image = CType(resources.GetObject("tsmiRemoteConfig.Image"), System.Drawing.Image)
        Me.tsmiRemoteConfig.Name = "tsmiRemoteConfig"
        Me.tsmiRemoteConfig.Size = New System.Drawing.Size(254, 22)
        Me.tsmiRemoteConfig.Text = "Remote Config"
        '
        'tsmiUpgradeFirmware
        '
        Me.tsmiUpgradeFirmware.Enabled = False
        Me.tsmiUpgradeFirmware.Image = My.Resources.Resources.download_16x16
        Me.tsmiUpgradeFirmware.Name = "tsmiUpgradeFirmware"
        Me.tsmiUpgradeFirmware.Size = New System.Drawing.Size(254, 22)
        Me.tsmiUpgradeFirmware.Text = "Switch to upgrade firmware mode"
        '
        'tsmiHelp
        '
        Me.tsmiHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiViewHelp, Me.ToolStripSeparator1, Me.tsmiAbout})
        Me.tsmiHelp.Name = "tsmiHelp"
        Me.tsmiHelp.Size = New System.Drawing.Size(44, 20)
        Me.tsmiHelp.Text = "&Help"
        '
        'tsmiViewHelp
        '
        Me.tsmiViewHelp.Image = CType(resources.GetObject("tsmiViewHelp.Image"), System.Drawing.Image)
        Me.tsmiViewHelp.Name = "tsmiViewHelp"
        Me.tsmiViewHelp.Size = New System.Drawing.Size(170, 22)
        Me.tsmiViewHelp.Text = "&View Help"
        Me.tsmiViewHelp.ToolTipText = "View Help"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(167, 6)
        '
        'tsmiAbout
        '
        Me.tsmiAbout.Name = "tsmiAbout"
        Me.tsmiAbout.Size = New System.Drawing.Size(170, 22)
        Me.tsmiAbout.Text = "About CL27 Utility"
        Me.tsmiAbout.ToolTipText = "About Program"
        '
        'tmrClr
        '
        Me.tmrClr.Interval = 5000
        '
        'tmrDelayConnect
        '
        Me.tmrDelayConnect.Interval = 5000
        '
        'tmrDispDelay
        '
        Me.tmrDispDelay.Interval = 1000
        '
        'ImageList1
        '
        Me.ImageList1.Images.AddStrip(CType(resources.GetObject("ImageList1.ImageStrip"), System.Drawing.Image))
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Defalt.png")
        Me.ImageList1.Images.SetKeyName(1, "AioEna.png")
        Me.ImageList1.Images.SetKeyName(2, "AioDis.png")
        Me.ImageList1.Images.SetKeyName(3, "DioEna.png")
        Me.ImageList1.Images.SetKeyName(4, "DioDis.png")
        '
        'sfdl1
        '
        Me.sfdl1.FileName = "*.csv"
        '
        'ofdl1
        '
        Me.ofdl1.FileName = "CL27"
        '
        'sfdCfg
        '
        Me.sfdCfg.FileName = "*.xml"
        '
        'tmrFnhTest
        '
        Me.tmrFnhTest.Interval = 15000
        '
        'sfdTest
        '
        Me.sfdTest.FileName = "*.txt"
        '
        'imlStTest
        '
        Me.imlStTest.Images.AddStrip(CType(resources.GetObject("imlStTest.ImageStrip"), System.Drawing.Image))
        Me.imlStTest.TransparentColor = System.Drawing.Color.Transparent
        Me.imlStTest.Images.SetKeyName(0, "Arrow.gif")
        Me.imlStTest.Images.SetKeyName(1, "OK.png")
        Me.imlStTest.Images.SetKeyName(2, "Error.png")
        '
        'tmrUpload
        '
        Me.tmrUpload.Interval = 15000
        '
        'svHex
        '
        Me.svHex.FileName = "*.cfg"
        '
        'opnHex
        '
        Me.opnHex.FileName = "*.cfg"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(608, 512)
        Me.Controls.Add(Me.tspTool)
        Me.Controls.Add(Me.msp1)
        Me.Controls.Add(Me.ToolStripStatusLabel2)
        Me.Controls.Add(Me.pnlBase)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CL27"
        Me.pnlBase.ResumeLayout(False)
        Me.tbcMain.ResumeLayout(False)
        Me.tbpServDevCfg.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudRemPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpInputCfg.ResumeLayout(False)
        Me.gpbDi1Input.ResumeLayout(False)
        Me.gpbDi1Input.PerformLayout()
        CType(Me.numDi1Point, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbAi4Input.ResumeLayout(False)
        Me.gpbAi4Input.PerformLayout()
        CType(Me.numAi4Point, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbAi3Input.ResumeLayout(False)
        Me.gpbAi3Input.PerformLayout()
        CType(Me.numAi3Point, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbDi2Input.ResumeLayout(False)
        Me.gpbDi2Input.PerformLayout()
        CType(Me.numDi2Point, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbAi2Input.ResumeLayout(False)
        Me.gpbAi2Input.PerformLayout()
        CType(Me.numAi2Point, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbAi1Input.ResumeLayout(False)
        Me.gpbAi1Input.PerformLayout()
        CType(Me.numAi1Point, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpRecordCfg.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.pnlRecMode.ResumeLayout(False)
        Me.pnlRecMode.PerformLayout()
        Me.pnlRecInv.ResumeLayout(False)
        Me.pnlRecInv.PerformLayout()
        CType(Me.numSecond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMinute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcRecMode.ResumeLayout(False)
        Me.tbpRecCon.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.tbpRecScd.ResumeLayout(False)
        Me.gpbScdRec.ResumeLayout(False)
        Me.gpbScdRec.PerformLayout()
        Me.pnlRecCH7.ResumeLayout(False)
        Me.pnlRecCH7.PerformLayout()
        Me.pnlRecCH6.ResumeLayout(False)
        Me.pnlRecCH6.PerformLayout()
        Me.pnlRecCH5.ResumeLayout(False)
        Me.pnlRecCH5.PerformLayout()
        Me.pnlRecCH4.ResumeLayout(False)
        Me.pnlRecCH4.PerformLayout()
        Me.pnlRecCH3.ResumeLayout(False)
        Me.pnlRecCH3.PerformLayout()
        Me.pnlRecCH2.ResumeLayout(False)
        Me.pnlRecCH2.PerformLayout()
        Me.pnlRecCH1.ResumeLayout(False)
        Me.pnlRecCH1.PerformLayout()
        Me.tbpRecApo.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.tbpAlarm.ResumeLayout(False)
        CType(Me.dgvRecps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcAlarm.ResumeLayout(False)
        Me.tbpAi1Alarm.ResumeLayout(False)
        Me.pnlAi1SubAlarm.ResumeLayout(False)
        Me.pnlAi1SubAlarm.PerformLayout()
        Me.pnlAi2ArmHide.ResumeLayout(False)
        Me.pnlAi2ArmHide.PerformLayout()
        CType(Me.nudAi2Hys, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAi2Sp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAi1ArmHide.ResumeLayout(False)
        Me.pnlAi1ArmHide.PerformLayout()
        CType(Me.nudAi1Hys, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAi1Sp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAi1Alarm.ResumeLayout(False)
        Me.pnlAi1Alarm.PerformLayout()
        CType(Me.nudAi1ArmTmOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpAi2Alarm.ResumeLayout(False)
        Me.pnlAi2Alarm.ResumeLayout(False)
        Me.pnlAi2Alarm.PerformLayout()
        Me.pnlAi2SubAlarm.ResumeLayout(False)
        Me.pnlAi2SubAlarm.PerformLayout()
        Me.pnlAi4ArmHide.ResumeLayout(False)
        Me.pnlAi4ArmHide.PerformLayout()
        CType(Me.nudAi4Hys, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAi4Sp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAi3ArmHide.ResumeLayout(False)
        Me.pnlAi3ArmHide.PerformLayout()
        CType(Me.nudAi3Hys, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAi3Sp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAi2ArmTmOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpAi3Alarm.ResumeLayout(False)
        Me.pnlAi3SubAlarm.ResumeLayout(False)
        Me.pnlAi3SubAlarm.PerformLayout()
        Me.pnlAi6ArmHide.ResumeLayout(False)
        Me.pnlAi6ArmHide.PerformLayout()
        CType(Me.nudAi6Hys, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAi6Sp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAi5ArmHide.ResumeLayout(False)
        Me.pnlAi5ArmHide.PerformLayout()
        CType(Me.nudAi5Hys, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAi5Sp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAi3Alarm.ResumeLayout(False)
        Me.pnlAi3Alarm.PerformLayout()
        CType(Me.nudAi3ArmTmOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpAi4Alarm.ResumeLayout(False)
        Me.pnlAi4SubAlarm.ResumeLayout(False)
        Me.pnlAi4SubAlarm.PerformLayout()
        Me.pnlAi8ArmHide.ResumeLayout(False)
        Me.pnlAi8ArmHide.PerformLayout()
        CType(Me.nudAi8Hys, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAi8Sp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAi7ArmHide.ResumeLayout(False)
        Me.pnlAi7ArmHide.PerformLayout()
        CType(Me.nudAi7Hys, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAi7Sp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAi4Alarm.ResumeLayout(False)
        Me.pnlAi4Alarm.PerformLayout()
        CType(Me.nudAi4ArmTmOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpDi1Alarm.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnlDi1SubAlarm.ResumeLayout(False)
        Me.pnlDi1SubAlarm.PerformLayout()
        Me.pnlDi1Hide.ResumeLayout(False)
        Me.pnlDi1Hide.PerformLayout()
        CType(Me.nudDi1ArmTmOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCt1Sp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpDi2Alarm.ResumeLayout(False)
        Me.pnlDi2Alarm.ResumeLayout(False)
        Me.pnlDi2Alarm.PerformLayout()
        Me.pnlDi2SubAlarm.ResumeLayout(False)
        Me.pnlDi2SubAlarm.PerformLayout()
        Me.pnlDi2Hide.ResumeLayout(False)
        Me.pnlDi2Hide.PerformLayout()
        CType(Me.nudDi2ArmTmOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCt2Sp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpUploadCfg.ResumeLayout(False)
        Me.tbpUploadCfg.PerformLayout()
        Me.tbcUpMode.ResumeLayout(False)
        Me.tbpInv.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.nudUpInv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpSchd.ResumeLayout(False)
        Me.spcschedule.Panel1.ResumeLayout(False)
        Me.spcschedule.Panel1.PerformLayout()
        Me.spcschedule.Panel2.ResumeLayout(False)
        Me.spcschedule.Panel2.PerformLayout()
        Me.spcschedule.ResumeLayout(False)
        Me.pnlList.ResumeLayout(False)
        Me.pnlList.PerformLayout()
        Me.tbpSMS.ResumeLayout(False)
        Me.pnlSMSCmd.ResumeLayout(False)
        Me.pnlSMSCmd.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.tbpMonitor.ResumeLayout(False)
        Me.tbpMonitor.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.tbpTest.ResumeLayout(False)
        Me.tbpTest.PerformLayout()
        Me.pnlCreate.ResumeLayout(False)
        Me.pnlCreate.PerformLayout()
        Me.pnlTest.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.picStUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStServ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStGPRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpLogging.ResumeLayout(False)
        Me.tbpLogging.PerformLayout()
        Me.tbpInnerCfg.ResumeLayout(False)
        Me.pnlInner.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.nudMaxUpload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.pnlSetSerial.ResumeLayout(False)
        Me.pnlSetSerial.PerformLayout()
        CType(Me.nudTgNum8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTgNum7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTgNum6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTgNum5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTgNum4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTgNum3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTgNum2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTgNum1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlSetADC.ResumeLayout(False)
        Me.pnlSetADC.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlSetAiScal.ResumeLayout(False)
        Me.pnlSetAiScal.PerformLayout()
        Me.ToolStripStatusLabel2.ResumeLayout(False)
        Me.ToolStripStatusLabel2.PerformLayout()
        Me.tspTool.ResumeLayout(False)
        Me.tspTool.PerformLayout()
        Me.msp1.ResumeLayout(False)
        Me.msp1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
