Namespace RenviZo
Partial Class frm_settings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'dg_paramList
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_paramList.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg_paramList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_paramList.GridColor = System.Drawing.Color.White
        Me.dg_paramList.Location = New System.Drawing.Point(0, 0)
        Me.dg_paramList.Margin = New System.Windows.Forms.Padding(0)
        Me.dg_paramList.MultiSelect = false
        Me.dg_paramList.Name = "dg_paramList"
        Me.dg_paramList.ReadOnly = true
        Me.dg_paramList.RowHeadersVisible = false
        Me.dg_paramList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dg_paramList.RowTemplate.Height = 30
        Me.dg_paramList.RowTemplate.ReadOnly = true
        Me.dg_paramList.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_paramList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_paramList.Size = New System.Drawing.Size(224, 481)
        Me.dg_paramList.TabIndex = 37
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = true
        Me.Column1.Width = 210
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.dg_paramList, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel8, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(634, 581)
        Me.TableLayoutPanel3.TabIndex = 38
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.TabControl1)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(224, 0)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(410, 481)
        Me.Panel8.TabIndex = 38
        '
        'chk_useShortNames
        '
        Me.chk_useShortNames.AutoSize = true
        Me.chk_useShortNames.Location = New System.Drawing.Point(16, 120)
        Me.chk_useShortNames.Name = "chk_useShortNames"
        Me.chk_useShortNames.Size = New System.Drawing.Size(198, 17)
        Me.chk_useShortNames.TabIndex = 34
        Me.chk_useShortNames.Text = "Сокращать имя до Фамилия И.О."
        Me.chk_useShortNames.UseVisualStyleBackColor = true
        '
        'frm_settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(180,Byte),Integer), CType(CType(240,Byte),Integer))
        Me.ClientSize = New System.Drawing.Size(634, 581)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.MinimumSize = New System.Drawing.Size(650, 620)
        Me.Name = "frm_settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Настройки программы"
        Me.TabControl1.ResumeLayout(false)
        Me.main_p.ResumeLayout(false)
        Me.group_point.ResumeLayout(false)
        Me.group_point.PerformLayout
        Me.group_MainLists.ResumeLayout(false)
        Me.sales_p.ResumeLayout(false)
        Me.group_returns.ResumeLayout(false)
        Me.group_returns.PerformLayout
        Me.group_salesExt2.ResumeLayout(false)
        Me.group_salesExt2.PerformLayout
        CType(Me.num_roundTotalTo,System.ComponentModel.ISupportInitialize).EndInit
        Me.group_salesExt.ResumeLayout(false)
        Me.group_salesExt.PerformLayout
        Me.TableLayoutPanel7.ResumeLayout(false)
        Me.TableLayoutPanel7.PerformLayout
        Me.panel_payMethods.ResumeLayout(false)
        Me.panel_payMethods.PerformLayout
        Me.group_salesBasket.ResumeLayout(false)
        Me.group_salesBasket.PerformLayout
        Me.p_discount.ResumeLayout(false)
        Me.p_discount.PerformLayout
        Me.group_discount.ResumeLayout(false)
        Me.group_birthdayDiscount.ResumeLayout(false)
        Me.group_birthdayDiscount.PerformLayout
        Me.panel_birthdayDiscount.ResumeLayout(false)
        Me.panel_birthdayDiscount.PerformLayout
        CType(Me.num_birthdayPeriod,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.num_birthdayDiscount,System.ComponentModel.ISupportInitialize).EndInit
        Me.group_discountControl.ResumeLayout(false)
        Me.group_discountControl.PerformLayout
        CType(Me.num_maxDiscount,System.ComponentModel.ISupportInitialize).EndInit
        Me.group_deposit.ResumeLayout(false)
        Me.group_deposit.PerformLayout
        Me.panel_depositSystem.ResumeLayout(false)
        Me.panel_depositSystem.PerformLayout
        CType(Me.num_maximumDepositPay,System.ComponentModel.ISupportInitialize).EndInit
        Me.users_p.ResumeLayout(false)
        Me.group_actionHistory.ResumeLayout(false)
        Me.group_actionHistory.PerformLayout
        Me.panel_actionHistory.ResumeLayout(false)
        Me.panel_actionHistory.PerformLayout
        CType(Me.num_actionHistoryPeriod,System.ComponentModel.ISupportInitialize).EndInit
        Me.group_usersExt.ResumeLayout(false)
        Me.group_usersExt.PerformLayout
        Me.clients_p.ResumeLayout(false)
        Me.clients_p.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.goods_p.ResumeLayout(false)
        Me.group_goodsActions.ResumeLayout(false)
        Me.group_goodsActions.PerformLayout
        Me.group_goodsParametrs.ResumeLayout(false)
        Me.panel_extCollumns.ResumeLayout(false)
        Me.panel_extCollumns.PerformLayout
        Me.group_goodsPrices.ResumeLayout(false)
        Me.panel_extCost.ResumeLayout(false)
        Me.panel_extCost.PerformLayout
        Me.waybills_p.ResumeLayout(false)
        Me.GroupBox11.ResumeLayout(false)
        Me.GroupBox11.PerformLayout
        Me.GroupBox8.ResumeLayout(false)
        Me.GroupBox8.PerformLayout
        Me.sync_p.ResumeLayout(false)
        Me.Panel4.ResumeLayout(false)
        Me.group_clientsSync.ResumeLayout(false)
        Me.group_clientsSync.PerformLayout
        Me.panel_clientsSync.ResumeLayout(false)
        Me.panel_clientsSync.PerformLayout
        Me.group_mobileSync.ResumeLayout(false)
        Me.group_mobileSync.PerformLayout
        Me.panel_mobileSync.ResumeLayout(false)
        Me.panel_mobileSync.PerformLayout
        Me.GroupBox15.ResumeLayout(false)
        Me.GroupBox15.PerformLayout
        Me.group_controlMail.ResumeLayout(false)
        Me.group_controlMail.PerformLayout
        Me.mailPanel.ResumeLayout(false)
        Me.mailPanel.PerformLayout
        Me.group_controlUploadDB.ResumeLayout(false)
        Me.group_controlUploadDB.PerformLayout
        Me.panel_baseUpload.ResumeLayout(false)
        Me.panel_baseUpload.PerformLayout
        Me.GroupBox20.ResumeLayout(false)
        Me.GroupBox20.PerformLayout
        Me.hardware_p.ResumeLayout(false)
        Me.panel_hardware.ResumeLayout(false)
        Me.panel_hardware.PerformLayout
        Me.TableLayoutPanel5.ResumeLayout(false)
        Me.TableLayoutPanel5.PerformLayout
        Me.group_scale.ResumeLayout(false)
        Me.group_scale.PerformLayout
        Me.TableLayoutPanel8.ResumeLayout(false)
        Me.TableLayoutPanel8.PerformLayout
        Me.Panel9.ResumeLayout(false)
        Me.Panel9.PerformLayout
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.panel_barcodeScannerConfigs.ResumeLayout(false)
        Me.panel_barcodeScannerConfigs.PerformLayout
        Me.GroupBox10.ResumeLayout(false)
        Me.GroupBox10.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.TableLayoutPanel1.PerformLayout
        Me.panel_usualPrinterParametrs.ResumeLayout(false)
        Me.panel_usualPrinterParametrs.PerformLayout
        Me.group_beforCheckPrint.ResumeLayout(false)
        Me.group_beforCheckPrint.PerformLayout
        Me.panel_printersConfigs.ResumeLayout(false)
        Me.panel_printersConfigs.PerformLayout
        Me.TableLayoutPanel4.ResumeLayout(false)
        Me.TableLayoutPanel4.PerformLayout
        Me.panel_taxSystem.ResumeLayout(false)
        Me.panel_taxSystem.PerformLayout
        Me.panel_ffdVersion.ResumeLayout(false)
        Me.panel_ffdVersion.PerformLayout
        Me.panel_printerLogo.ResumeLayout(false)
        Me.panel_printerLogo.PerformLayout
        CType(Me.num_logoHeight,System.ComponentModel.ISupportInitialize).EndInit
        Me.group_dispaly.ResumeLayout(false)
        Me.group_dispaly.PerformLayout
        Me.group_cardReader.ResumeLayout(false)
        Me.group_cardReader.PerformLayout
        Me.panel_magnitCardReaderConfigs.ResumeLayout(false)
        Me.panel_magnitCardReaderConfigs.PerformLayout
        Me.GroupBox12.ResumeLayout(false)
        Me.GroupBox12.PerformLayout
        Me.panel_secondMonitor.ResumeLayout(false)
        Me.panel_secondMonitor.PerformLayout
        Me.group_slideShow.ResumeLayout(false)
        Me.group_slideShow.PerformLayout
        CType(Me.num_slideShowInterval,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBox14.ResumeLayout(false)
        Me.GroupBox14.PerformLayout
        Me.dataBase_p.ResumeLayout(false)
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        Me.TableLayoutPanel2.ResumeLayout(false)
        Me.TableLayoutPanel2.PerformLayout
        Me.Panel6.ResumeLayout(false)
        Me.Panel6.PerformLayout
        Me.GroupBox7.ResumeLayout(false)
        Me.GroupBox7.PerformLayout
        Me.group_localNetWork.ResumeLayout(false)
        Me.group_localNetWork.PerformLayout
        Me.panel_netWork2.ResumeLayout(false)
        Me.panel_netWork2.PerformLayout
        Me.TableLayoutPanel6.ResumeLayout(false)
        Me.TableLayoutPanel6.PerformLayout
        Me.panel_netWorkServerIP.ResumeLayout(false)
        Me.panel_netWorkServerIP.PerformLayout
        Me.panel_netWorkOptions.ResumeLayout(false)
        Me.panel_netWorkOptions.PerformLayout
        Me.GroupBox9.ResumeLayout(false)
        Me.group_DBbackUp.ResumeLayout(false)
        Me.group_DBbackUp.PerformLayout
        Me.panelBackUp.ResumeLayout(false)
        Me.panelBackUp.PerformLayout
        CType(Me.num_backUpSavePeriod,System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel5.ResumeLayout(false)
        Me.group_delete.ResumeLayout(false)
        Me.group_delete.PerformLayout
        Me.panel_reset.ResumeLayout(false)
        Me.panel_reset.PerformLayout
        Me.GroupBox13.ResumeLayout(false)
        Me.GroupBox13.PerformLayout
        Me.interface_p.ResumeLayout(false)
        Me.Panel7.ResumeLayout(false)
        Me.group_sort.ResumeLayout(false)
        Me.group_sort.PerformLayout
        Me.group_regional.ResumeLayout(false)
        Me.group_regional.PerformLayout
        Me.panel_develop.ResumeLayout(false)
        Me.panel_develop.PerformLayout
        Me.GroupBox16.ResumeLayout(false)
        Me.GroupBox16.PerformLayout
        CType(Me.num_searchDelay,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.num_favsOnMainCount,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.num_fontSize,System.ComponentModel.ISupportInitialize).EndInit
        Me.group_interfaceTemplates.ResumeLayout(false)
        Me.group_interfaceTemplates.PerformLayout
        Me.ext_p.ResumeLayout(false)
        Me.Panel3.ResumeLayout(false)
        Me.Panel3.PerformLayout
        Me.group_egais.ResumeLayout(false)
        Me.group_egais.PerformLayout
        Me.panel_egais.ResumeLayout(false)
        Me.panel_egais.PerformLayout
        Me.group_alocoholSaleTime.ResumeLayout(false)
        Me.group_alocoholSaleTime.PerformLayout
        Me.panel_alcoholSaleTime.ResumeLayout(false)
        Me.panel_alcoholSaleTime.PerformLayout
        Me.GroupBox5.ResumeLayout(false)
        Me.GroupBox5.PerformLayout
        Me.group_extExt.ResumeLayout(false)
        Me.group_extExt.PerformLayout
        CType(Me.num_showInfoAfterPressTotal,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.num_blockMarket,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.num_searchResultsLimit,System.ComponentModel.ISupportInitialize).EndInit
        Me.p_cafe.ResumeLayout(false)
        Me.p_cafe.PerformLayout
        Me.group_secondPrinter.ResumeLayout(false)
        Me.group_secondPrinter.PerformLayout
        Me.panel_secondPrinter.ResumeLayout(false)
        Me.panel_secondPrinter.PerformLayout
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox4.PerformLayout
        CType(Me.num_menuButtonWidth,System.ComponentModel.ISupportInitialize).EndInit
        Me.page_integrations.ResumeLayout(false)
        Me.page_integrations.PerformLayout
        Me.group_exportDataByTime.ResumeLayout(false)
        Me.group_exportDataByTime.PerformLayout
        Me.panel_exportDataByTime.ResumeLayout(false)
        Me.panel_exportDataByTime.PerformLayout
        Me.group_tellavelOnline.ResumeLayout(false)
        Me.group_tellavelOnline.PerformLayout
        Me.panel_tellavelOnline.ResumeLayout(false)
        Me.panel_tellavelOnline.PerformLayout
        Me.GroupBox6.ResumeLayout(false)
        Me.GroupBox6.PerformLayout
        Me.panel_sync1C.ResumeLayout(false)
        Me.panel_sync1C.PerformLayout
        Me.Panel1.ResumeLayout(false)
        CType(Me.dg_paramList,System.ComponentModel.ISupportInitialize).EndInit
        Me.TableLayoutPanel3.ResumeLayout(false)
        Me.Panel8.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
End Class
End Namespace
