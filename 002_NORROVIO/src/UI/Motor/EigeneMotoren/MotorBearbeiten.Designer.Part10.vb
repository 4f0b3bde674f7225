Imports NORROVIO.UI.Common

Namespace UI.Motor.EigeneMotoren

    Partial Class MotorBearbeiten
        Inherits NorrovioForm
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponentPart10()
            Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(MotorBearbeiten))
            Me.changeMonitorExtender.SetObserve(Me.HerstellerTextBox, True)
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.HerstellerTextBox, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.HerstellerTextBox, Nothing)
            Me.HerstellerTextBox.Size = New System.Drawing.Size(272, 20)
            Me.HerstellerTextBox.TabIndex = 2
            '
            'HerstellerTitelLabel
            '
            Me.HerstellerTitelLabel.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
            Me.HerstellerTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
            Me.HerstellerTitelLabel.ForeColor = System.Drawing.Color.Black
            Me.HerstellerTitelLabel.Location = New System.Drawing.Point(3, 6)
            Me.HerstellerTitelLabel.Name = "HerstellerTitelLabel"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.HerstellerTitelLabel, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.HerstellerTitelLabel, Nothing)
            Me.HerstellerTitelLabel.Size = New System.Drawing.Size(59, 19)
            Me.HerstellerTitelLabel.TabIndex = 1
            Me.HerstellerTitelLabel.Text = "Hersteller"
            '
            'BaureiheTitelLabel
            '
            Me.BaureiheTitelLabel.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
            Me.BaureiheTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
            Me.BaureiheTitelLabel.ForeColor = System.Drawing.Color.Black
            Me.BaureiheTitelLabel.Location = New System.Drawing.Point(298, 6)
            Me.BaureiheTitelLabel.Name = "BaureiheTitelLabel"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BaureiheTitelLabel, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.BaureiheTitelLabel, Nothing)
            Me.BaureiheTitelLabel.Size = New System.Drawing.Size(54, 19)
            Me.BaureiheTitelLabel.TabIndex = 3
            Me.BaureiheTitelLabel.Text = "Baureihe"
            '
            'BaureiheTextBox
            '
            Me.BaureiheTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.BaureiheTextBox.Location = New System.Drawing.Point(298, 39)
            Me.BaureiheTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
            Me.BaureiheTextBox.MaxLength = 255
            Me.BaureiheTextBox.Name = "BaureiheTextBox"
            Me.changeMonitorExtender.SetObserve(Me.BaureiheTextBox, True)
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BaureiheTextBox, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.BaureiheTextBox, Nothing)
            Me.BaureiheTextBox.Size = New System.Drawing.Size(272, 20)
            Me.BaureiheTextBox.TabIndex = 4
            '
            'GrundtypTitelLabel
            '
            Me.GrundtypTitelLabel.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
            Me.GrundtypTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
            Me.GrundtypTitelLabel.ForeColor = System.Drawing.Color.Black
            Me.GrundtypTitelLabel.Location = New System.Drawing.Point(593, 6)
            Me.GrundtypTitelLabel.Name = "GrundtypTitelLabel"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GrundtypTitelLabel, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.GrundtypTitelLabel, Nothing)
            Me.GrundtypTitelLabel.Size = New System.Drawing.Size(58, 19)
            Me.GrundtypTitelLabel.TabIndex = 5
            Me.GrundtypTitelLabel.Text = "Grundtyp"
            '
            'GrundtypTextBox
            '
            Me.GrundtypTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.GrundtypTextBox.Location = New System.Drawing.Point(593, 39)
            Me.GrundtypTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
            Me.GrundtypTextBox.MaxLength = 255
            Me.GrundtypTextBox.Name = "GrundtypTextBox"
            Me.changeMonitorExtender.SetObserve(Me.GrundtypTextBox, True)
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GrundtypTextBox, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.GrundtypTextBox, Nothing)
            Me.GrundtypTextBox.Size = New System.Drawing.Size(272, 20)
            Me.GrundtypTextBox.TabIndex = 6
            '
            'SpezialtypTitelLabel
            '
            Me.SpezialtypTitelLabel.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
            Me.SpezialtypTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
            Me.SpezialtypTitelLabel.ForeColor = System.Drawing.Color.Black
            Me.SpezialtypTitelLabel.Location = New System.Drawing.Point(888, 6)
            Me.SpezialtypTitelLabel.Name = "SpezialtypTitelLabel"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.SpezialtypTitelLabel, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.SpezialtypTitelLabel, Nothing)
            Me.SpezialtypTitelLabel.Size = New System.Drawing.Size(62, 19)
            Me.SpezialtypTitelLabel.TabIndex = 7
            Me.SpezialtypTitelLabel.Text = "Spezialtyp"
            '
            'SpezialtypTextbox
            '
            Me.SpezialtypTextbox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.SpezialtypTextbox.Location = New System.Drawing.Point(888, 39)
            Me.SpezialtypTextbox.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
            Me.SpezialtypTextbox.MaxLength = 255
            Me.SpezialtypTextbox.Name = "SpezialtypTextbox"
            Me.changeMonitorExtender.SetObserve(Me.SpezialtypTextbox, True)
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.SpezialtypTextbox, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.SpezialtypTextbox, Nothing)
            Me.SpezialtypTextbox.Size = New System.Drawing.Size(274, 20)
            Me.SpezialtypTextbox.TabIndex = 8
            '
            'FlowLayoutPanel1
            '
            Me.FlowLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.Right
            Me.FlowLayoutPanel1.AutoSize = True
            Me.FlowLayoutPanel1.Controls.Add(Me.SpeichernButton)
            Me.FlowLayoutPanel1.Controls.Add(Me.AbbrechenButton)
            Me.FlowLayoutPanel1.Location = New System.Drawing.Point(907, 758)
            Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
            Me.FlowLayoutPanel1.Size = New System.Drawing.Size(282, 39)
            Me.FlowLayoutPanel1.TabIndex = 3
            '
            'SpeichernButton
            '
            Me.SpeichernButton.Anchor = System.Windows.Forms.AnchorStyles.Right
            Me.SpeichernButton.Enabled = False
            Me.SpeichernButton.Location = New System.Drawing.Point(3, 3)
            Me.SpeichernButton.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
            Me.SpeichernButton.Name = "SpeichernButton"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.SpeichernButton, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.SpeichernButton, Nothing)
            Me.SpeichernButton.Size = New System.Drawing.Size(129, 33)
            Me.SpeichernButton.TabIndex = 3
            Me.SpeichernButton.Text = "Speichern"
            '
            'AbbrechenButton
            '
            Me.AbbrechenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
            Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.AbbrechenButton.Location = New System.Drawing.Point(150, 3)
            Me.AbbrechenButton.Name = "AbbrechenButton"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbbrechenButton, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbbrechenButton, Nothing)
            Me.AbbrechenButton.Size = New System.Drawing.Size(129, 33)
            Me.AbbrechenButton.TabIndex = 4
            Me.AbbrechenButton.Text = "Abbrechen"
            '
            'TabPagesImageList
            '
            Me.TabPagesImageList.ImageStream = CType(resources.GetObject("TabPagesImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
            Me.TabPagesImageList.TransparentColor = System.Drawing.Color.Transparent
            Me.TabPagesImageList.Images.SetKeyName(0, "valid_16x.png")
            Me.TabPagesImageList.Images.SetKeyName(1, "output_error.png")
            '
            'MotorBearbeiten
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.White
            Me.ClientSize = New System.Drawing.Size(1192, 810)
            Me.Controls.Add(Me.TableLayoutPanel1)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "MotorBearbeiten"
            Me.Text = "MotorBearbeitenJG"
            Me.TableLayoutPanel1.ResumeLayout(False)
            Me.TableLayoutPanel1.PerformLayout()
            Me.MotorenTabControl.ResumeLayout(False)
            Me.MotorartTabPage.ResumeLayout(False)
            Me.TableLayoutPanel3.ResumeLayout(False)
            Me.TableLayoutPanel3.PerformLayout()
            CType(Me.MotorauslegungLabel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel4.ResumeLayout(False)
            Me.TableLayoutPanel4.PerformLayout()
            CType(Me.MotorauslegungHinweisLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ServoOderSchrittmotorLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MotorartMotorTypPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.KennlinienauslegungRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.NenndatenauslegungRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MotorauslegungKennlinienHinweis1Label, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MotorauslegungNenndatenauslegungHinweis1Label, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MotorauslegungKennlinienHinweis2Label, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MotorauslegungKennlinienHinweis3Label, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MotorauslegungNenndatenauslegungHinweis2Label, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MotorauslegungKennlinienHinweis4Label, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MotorauslegungNenndatenauslegungHinweis3Label, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.KennlinienauslegungPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.NenndatenauslegungPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
            Me.NenndatenServomotorTabPage.ResumeLayout(False)
            Me.TableLayoutPanel5.ResumeLayout(False)
            Me.TableLayoutPanel5.PerformLayout()
            CType(Me.RadGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
            Me.RadGroupBox2.ResumeLayout(False)
            Me.RadGroupBox2.PerformLayout()
            Me.TableLayoutPanel9.ResumeLayout(False)
            Me.TableLayoutPanel9.PerformLayout()
            CType(Me.ElektrischeKennwerteServomotorLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.OptionaleAngabenLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.SpannungstypServomotorRadDropDownList, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.RadGroupBox1.ResumeLayout(False)
            Me.TableLayoutPanel7.ResumeLayout(False)
            CType(Me.NenndatenServomotorNenndatenPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel8.ResumeLayout(False)
            Me.TableLayoutPanel8.PerformLayout()
            CType(Me.NenndatenServomotorLabel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel6.ResumeLayout(False)
            Me.TableLayoutPanel6.PerformLayout()
            CType(Me.NenndatenServomotorAngebenLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ServomotorLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.NenndatenServomotorStromNetzPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
            Me.NenndatenSchrittmotorTabPage.ResumeLayout(False)
            Me.TableLayoutPanel10.ResumeLayout(False)
            CType(Me.NenndatenSchrittmotorStromNetzPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RadGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
            Me.RadGroupBox4.ResumeLayout(False)
            Me.TableLayoutPanel14.ResumeLayout(False)
            Me.TableLayoutPanel14.PerformLayout()
            CType(Me.ElektrischeKennwerteSchrittmotorLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.SpannungstypSchrittmotorRadDropDownList, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RadGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
            Me.RadGroupBox3.ResumeLayout(False)
            Me.TableLayoutPanel12.ResumeLayout(False)
            CType(Me.NenndatenSchrittmotorNenndatenPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel13.ResumeLayout(False)
            Me.TableLayoutPanel13.PerformLayout()
            CType(Me.NenndatenSchrittmotorNenndatenLabel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel11.ResumeLayout(False)
            Me.TableLayoutPanel11.PerformLayout()
            CType(Me.NenndatenSchrittmotorAngebenLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.SchrittmotorLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.NorrovioPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.NennkennfeldServomotorTabPage.ResumeLayout(False)
            Me.TableLayoutPanel15.ResumeLayout(False)
            CType(Me.RadGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
            Me.RadGroupBox6.ResumeLayout(False)
            Me.TableLayoutPanel17.ResumeLayout(False)
            Me.TableLayoutPanel17.PerformLayout()
            Me.TableLayoutPanel18.ResumeLayout(False)
            Me.TableLayoutPanel18.PerformLayout()
            CType(Me.NennkennfeldServomotorNennkennfeldLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.NennkennfeldServomotorDrehzahlLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.NennkennfeldServomotorDrehmomentLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.WicklungstemperaturdifferenzLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel16.ResumeLayout(False)
            Me.TableLayoutPanel16.PerformLayout()
            CType(Me.NennkennfeldServomotorHinweisLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.NennkennfeldServomotorServomotorLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
            Me.StartStoppKennfeldSchrittmotorTabPage.ResumeLayout(False)
            Me.TableLayoutPanel19.ResumeLayout(False)
            Me.TableLayoutPanel19.PerformLayout()
            CType(Me.RadGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
            Me.RadGroupBox5.ResumeLayout(False)
            Me.TableLayoutPanel21.ResumeLayout(False)
            Me.TableLayoutPanel21.PerformLayout()
            CType(Me.NennkennfeldSchrittmotorNenneigenschaftenLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.NennkennfeldSchrittmotorSchrittzahlLabel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel20.ResumeLayout(False)
            Me.TableLayoutPanel20.PerformLayout()
            CType(Me.NennkennfeldSchrittmotorHinweisLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.NennkennfeldSchrittmotorLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
            Me.MaximalkennfeldServomotorTabPage.ResumeLayout(False)
            Me.TableLayoutPanel22.ResumeLayout(False)
            Me.TableLayoutPanel22.PerformLayout()
            CType(Me.RadGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
            Me.RadGroupBox7.ResumeLayout(False)
            Me.TableLayoutPanel24.ResumeLayout(False)
            Me.TableLayoutPanel25.ResumeLayout(False)
            Me.TableLayoutPanel25.PerformLayout()
            CType(Me.MaximalkennfeldServomotorMaximalkennfeldLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MaximalkennfeldServomotorDrehzahlLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MaximalkennfeldServomotorDrehmomentLabel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel23.ResumeLayout(False)
            Me.TableLayoutPanel23.PerformLayout()
            CType(Me.MaximalkennfeldServomotorHinweisLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MaximalkennfeldServomotorLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
            Me.MaximalkennfeldSchrittmotorTabPage.ResumeLayout(False)
            Me.TableLayoutPanel26.ResumeLayout(False)
            Me.TableLayoutPanel26.PerformLayout()
            CType(Me.RadGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
            Me.RadGroupBox8.ResumeLayout(False)
            Me.TableLayoutPanel28.ResumeLayout(False)
            Me.TableLayoutPanel29.ResumeLayout(False)
            Me.TableLayoutPanel29.PerformLayout()
            CType(Me.MaximalkennfeldSchrittmotorMaximalkennfeldLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MaximalkennfeldSchrittmotorFrequenzLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MaximalkennfeldSchrittmotorDrehmomentLabel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel27.ResumeLayout(False)
            Me.TableLayoutPanel27.PerformLayout()
            CType(Me.MaximalkennfeldSchrittmotorHinweisLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MaximalkennfeldSchrittmotorLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TemperaturTabPage.ResumeLayout(False)
            Me.TableLayoutPanel30.ResumeLayout(False)
            Me.TableLayoutPanel30.PerformLayout()
            CType(Me.RadGroupBox9, System.ComponentModel.ISupportInitialize).EndInit()
            Me.RadGroupBox9.ResumeLayout(False)
            Me.TableLayoutPanel32.ResumeLayout(False)
            Me.TableLayoutPanel33.ResumeLayout(False)
            Me.TableLayoutPanel33.PerformLayout()
            CType(Me.TemperaturKorrekturUmgebungstempererturLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TemperaturUTempLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TemperaturLastfaktorLabel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel31.ResumeLayout(False)
            Me.TableLayoutPanel31.PerformLayout()
            CType(Me.TemperaturHinweisLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TemperaturServomotorLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
            Me.AufstellhoeheTabPage.ResumeLayout(False)
            Me.TableLayoutPanel34.ResumeLayout(False)
            CType(Me.RadGroupBox10, System.ComponentModel.ISupportInitialize).EndInit()
            Me.RadGroupBox10.ResumeLayout(False)
            Me.TableLayoutPanel36.ResumeLayout(False)
            Me.TableLayoutPanel37.ResumeLayout(False)
            Me.TableLayoutPanel37.PerformLayout()
            CType(Me.AufstellhoeheKorrekturAufstellhoeheLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.AufstellhoeheLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.AufstellhoeheLastfaktorLabel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel35.ResumeLayout(False)
            Me.TableLayoutPanel35.PerformLayout()
            CType(Me.AufstellhoeheHinweisLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.AufstellhoeheServomotorLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
            Me.GeometrieTabPage.ResumeLayout(False)
            Me.TableLayoutPanel38.ResumeLayout(False)
            Me.TableLayoutPanel38.PerformLayout()
            Me.TableLayoutPanel39.ResumeLayout(False)
            Me.TableLayoutPanel39.PerformLayout()
            CType(Me.GeometrieHinweisLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.AbmessungenLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel40.ResumeLayout(False)
            Me.TableLayoutPanel40.PerformLayout()
            CType(Me.FlanschtypLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.FlanschtypB14RadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.FlanschtypB5RadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel41.ResumeLayout(False)
            Me.TableLayoutPanel41.PerformLayout()
            Me.TableLayoutPanel42.ResumeLayout(False)
            Me.TableLayoutPanel42.PerformLayout()
            Me.TableLayoutPanel43.ResumeLayout(False)
            Me.TableLayoutPanel43.PerformLayout()
            Me.TableLayoutPanel44.ResumeLayout(False)
            Me.TableLayoutPanel44.PerformLayout()
            CType(Me.GewindeMotorMontageRadDropDownList, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GewindeMotorMontageInfoRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel45.ResumeLayout(False)
            Me.TableLayoutPanel45.PerformLayout()
            Me.TableLayoutPanel46.ResumeLayout(False)
            Me.TableLayoutPanel46.PerformLayout()
            CType(Me.GeometrieEinheitLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MontageartGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
            Me.MontageartGroupBox.ResumeLayout(False)
            Me.MontageartGroupBox.PerformLayout()
            Me.TableLayoutPanel2.ResumeLayout(False)
            Me.TableLayoutPanel2.PerformLayout()
            CType(Me.HerstellerTextBox, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.HerstellerTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.BaureiheTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.BaureiheTextBox, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GrundtypTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GrundtypTextBox, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.SpezialtypTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.SpezialtypTextbox, System.ComponentModel.ISupportInitialize).EndInit()
            Me.FlowLayoutPanel1.ResumeLayout(False)
            CType(Me.SpeichernButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

    End Class

End Namespace
