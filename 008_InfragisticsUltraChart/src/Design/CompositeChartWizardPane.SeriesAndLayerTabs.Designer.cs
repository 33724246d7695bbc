#pragma warning disable

namespace Infragistics.UltraChart.Design {
    partial class CompositeChartWizardPane {
        
        /// <summary>
        /// Initialize all the child controls in this Wizard Pane.
        /// </summary>
        private void InitializeSeriesAndLayerTabs() {
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(CompositeChartWizardPane));
			Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
			// 
			// ultraLabel2
			// 
			this.ultraLabel2.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("ultraLabel2.Dock")));
			this.ultraLabel2.Enabled = ((bool)(resources.GetObject("ultraLabel2.Enabled")));
			this.ultraLabel2.Font = ((System.Drawing.Font)(resources.GetObject("ultraLabel2.Font")));
			this.ultraLabel2.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraLabel2.ImeMode")));
			this.ultraLabel2.Location = ((System.Drawing.Point)(resources.GetObject("ultraLabel2.Location")));
			this.ultraLabel2.Name = "ultraLabel2";
			this.ultraLabel2.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraLabel2.RightToLeft")));
			this.ultraLabel2.Size = ((System.Drawing.Size)(resources.GetObject("ultraLabel2.Size")));
			this.ultraLabel2.TabIndex = ((int)(resources.GetObject("ultraLabel2.TabIndex")));
			this.ultraLabel2.Text = resources.GetString("ultraLabel2.Text");
			this.ultraLabel2.Visible = ((bool)(resources.GetObject("ultraLabel2.Visible")));
			// 
			// seriesLabelEditor
			// 
			this.seriesLabelEditor.AccessibleDescription = ((string)(resources.GetObject("seriesLabelEditor.AccessibleDescription")));
			this.seriesLabelEditor.AccessibleName = ((string)(resources.GetObject("seriesLabelEditor.AccessibleName")));
			this.seriesLabelEditor.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("seriesLabelEditor.Anchor")));
			this.seriesLabelEditor.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("seriesLabelEditor.BackgroundImage")));
			this.seriesLabelEditor.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("seriesLabelEditor.Dock")));
			this.seriesLabelEditor.Enabled = ((bool)(resources.GetObject("seriesLabelEditor.Enabled")));
			this.seriesLabelEditor.Font = ((System.Drawing.Font)(resources.GetObject("seriesLabelEditor.Font")));
			this.seriesLabelEditor.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("seriesLabelEditor.ImeMode")));
			this.seriesLabelEditor.Location = ((System.Drawing.Point)(resources.GetObject("seriesLabelEditor.Location")));
			this.seriesLabelEditor.Name = "seriesLabelEditor";
			this.seriesLabelEditor.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("seriesLabelEditor.RightToLeft")));
			this.seriesLabelEditor.Size = ((System.Drawing.Size)(resources.GetObject("seriesLabelEditor.Size")));
			this.seriesLabelEditor.TabIndex = ((int)(resources.GetObject("seriesLabelEditor.TabIndex")));
			this.seriesLabelEditor.Text = resources.GetString("seriesLabelEditor.Text");
			this.seriesLabelEditor.Visible = ((bool)(resources.GetObject("seriesLabelEditor.Visible")));
			this.seriesLabelEditor.ValueChanged += new System.EventHandler(this.seriesEditors_ValueChanged);
			// 
			// ultraTabPageControl19
			// 
			this.ultraTabPageControl19.AccessibleDescription = ((string)(resources.GetObject("ultraTabPageControl19.AccessibleDescription")));
			this.ultraTabPageControl19.AccessibleName = ((string)(resources.GetObject("ultraTabPageControl19.AccessibleName")));
			this.ultraTabPageControl19.AutoScroll = ((bool)(resources.GetObject("ultraTabPageControl19.AutoScroll")));
			this.ultraTabPageControl19.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl19.AutoScrollMargin")));
			this.ultraTabPageControl19.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl19.AutoScrollMinSize")));
			this.ultraTabPageControl19.Controls.AddRange(new System.Windows.Forms.Control[] {
            this.splitter1,
            this.seriesPEPropertyGrid,
            this.panel6});
			this.ultraTabPageControl19.Enabled = ((bool)(resources.GetObject("ultraTabPageControl19.Enabled")));
			this.ultraTabPageControl19.Font = ((System.Drawing.Font)(resources.GetObject("ultraTabPageControl19.Font")));
			this.ultraTabPageControl19.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabPageControl19.ImeMode")));
			this.ultraTabPageControl19.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabPageControl19.Location")));
			this.ultraTabPageControl19.Name = "ultraTabPageControl19";
			this.ultraTabPageControl19.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabPageControl19.RightToLeft")));
			this.ultraTabPageControl19.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl19.Size")));
			// 
			// splitter1
			// 
			this.splitter1.AccessibleDescription = ((string)(resources.GetObject("splitter1.AccessibleDescription")));
			this.splitter1.AccessibleName = ((string)(resources.GetObject("splitter1.AccessibleName")));
			this.splitter1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("splitter1.Anchor")));
			this.splitter1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("splitter1.BackgroundImage")));
			this.splitter1.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("splitter1.Dock")));
			this.splitter1.Enabled = ((bool)(resources.GetObject("splitter1.Enabled")));
			this.splitter1.Font = ((System.Drawing.Font)(resources.GetObject("splitter1.Font")));
			this.splitter1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("splitter1.ImeMode")));
			this.splitter1.Location = ((System.Drawing.Point)(resources.GetObject("splitter1.Location")));
			this.splitter1.MinExtra = ((int)(resources.GetObject("splitter1.MinExtra")));
			this.splitter1.MinSize = ((int)(resources.GetObject("splitter1.MinSize")));
			this.splitter1.Name = "splitter1";
			this.splitter1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("splitter1.RightToLeft")));
			this.splitter1.Size = ((System.Drawing.Size)(resources.GetObject("splitter1.Size")));
			this.splitter1.TabIndex = ((int)(resources.GetObject("splitter1.TabIndex")));
			this.splitter1.TabStop = false;
			this.splitter1.Visible = ((bool)(resources.GetObject("splitter1.Visible")));
			// 
			// seriesPEPropertyGrid
			// 
			this.seriesPEPropertyGrid.AccessibleDescription = ((string)(resources.GetObject("seriesPEPropertyGrid.AccessibleDescription")));
			this.seriesPEPropertyGrid.AccessibleName = ((string)(resources.GetObject("seriesPEPropertyGrid.AccessibleName")));
			this.seriesPEPropertyGrid.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("seriesPEPropertyGrid.Anchor")));
			this.seriesPEPropertyGrid.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("seriesPEPropertyGrid.BackgroundImage")));
			this.seriesPEPropertyGrid.CommandsBackColor = System.Drawing.SystemColors.Window;
			this.seriesPEPropertyGrid.CommandsVisibleIfAvailable = true;
			this.seriesPEPropertyGrid.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("seriesPEPropertyGrid.Dock")));
			this.seriesPEPropertyGrid.Enabled = ((bool)(resources.GetObject("seriesPEPropertyGrid.Enabled")));
			this.seriesPEPropertyGrid.Font = ((System.Drawing.Font)(resources.GetObject("seriesPEPropertyGrid.Font")));
			this.seriesPEPropertyGrid.HelpVisible = ((bool)(resources.GetObject("seriesPEPropertyGrid.HelpVisible")));
			this.seriesPEPropertyGrid.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("seriesPEPropertyGrid.ImeMode")));
			this.seriesPEPropertyGrid.LargeButtons = false;
			this.seriesPEPropertyGrid.LineColor = System.Drawing.SystemColors.ScrollBar;
			this.seriesPEPropertyGrid.Location = ((System.Drawing.Point)(resources.GetObject("seriesPEPropertyGrid.Location")));
			this.seriesPEPropertyGrid.Name = "seriesPEPropertyGrid";
			this.seriesPEPropertyGrid.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("seriesPEPropertyGrid.RightToLeft")));
			this.seriesPEPropertyGrid.Size = ((System.Drawing.Size)(resources.GetObject("seriesPEPropertyGrid.Size")));
			this.seriesPEPropertyGrid.TabIndex = ((int)(resources.GetObject("seriesPEPropertyGrid.TabIndex")));
			this.seriesPEPropertyGrid.Text = resources.GetString("seriesPEPropertyGrid.Text");
			this.seriesPEPropertyGrid.ViewBackColor = System.Drawing.SystemColors.Window;
			this.seriesPEPropertyGrid.ViewForeColor = System.Drawing.SystemColors.WindowText;
			this.seriesPEPropertyGrid.Visible = ((bool)(resources.GetObject("seriesPEPropertyGrid.Visible")));
			this.seriesPEPropertyGrid.PropertyValueChanged += new System.Windows.Forms.PropertyValueChangedEventHandler(this.propertyGrids_PropertyValueChanged);
			// 
			// panel6
			// 
			this.panel6.AccessibleDescription = ((string)(resources.GetObject("panel6.AccessibleDescription")));
			this.panel6.AccessibleName = ((string)(resources.GetObject("panel6.AccessibleName")));
			this.panel6.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("panel6.Anchor")));
			this.panel6.AutoScroll = ((bool)(resources.GetObject("panel6.AutoScroll")));
			this.panel6.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("panel6.AutoScrollMargin")));
			this.panel6.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("panel6.AutoScrollMinSize")));
			this.panel6.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("panel6.BackgroundImage")));
			this.panel6.Controls.AddRange(new System.Windows.Forms.Control[] {
            this.seriesPEsListBox,
            this.panel7});
			this.panel6.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("panel6.Dock")));
			this.panel6.Enabled = ((bool)(resources.GetObject("panel6.Enabled")));
			this.panel6.Font = ((System.Drawing.Font)(resources.GetObject("panel6.Font")));
			this.panel6.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("panel6.ImeMode")));
			this.panel6.Location = ((System.Drawing.Point)(resources.GetObject("panel6.Location")));
			this.panel6.Name = "panel6";
			this.panel6.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("panel6.RightToLeft")));
			this.panel6.Size = ((System.Drawing.Size)(resources.GetObject("panel6.Size")));
			this.panel6.TabIndex = ((int)(resources.GetObject("panel6.TabIndex")));
			this.panel6.Text = resources.GetString("panel6.Text");
			this.panel6.Visible = ((bool)(resources.GetObject("panel6.Visible")));
			// 
			// seriesPEsListBox
			// 
			this.seriesPEsListBox.AccessibleDescription = ((string)(resources.GetObject("seriesPEsListBox.AccessibleDescription")));
			this.seriesPEsListBox.AccessibleName = ((string)(resources.GetObject("seriesPEsListBox.AccessibleName")));
			this.seriesPEsListBox.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("seriesPEsListBox.Anchor")));
			this.seriesPEsListBox.AutoScroll = ((bool)(resources.GetObject("seriesPEsListBox.AutoScroll")));
			this.seriesPEsListBox.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("seriesPEsListBox.AutoScrollMargin")));
			this.seriesPEsListBox.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("seriesPEsListBox.AutoScrollMinSize")));
			this.seriesPEsListBox.BackColor = System.Drawing.SystemColors.Window;
			this.seriesPEsListBox.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("seriesPEsListBox.BackgroundImage")));
			this.seriesPEsListBox.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("seriesPEsListBox.Dock")));
			this.seriesPEsListBox.Enabled = ((bool)(resources.GetObject("seriesPEsListBox.Enabled")));
			this.seriesPEsListBox.Font = ((System.Drawing.Font)(resources.GetObject("seriesPEsListBox.Font")));
			this.seriesPEsListBox.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("seriesPEsListBox.ImeMode")));
			this.seriesPEsListBox.Location = ((System.Drawing.Point)(resources.GetObject("seriesPEsListBox.Location")));
			this.seriesPEsListBox.Name = "seriesPEsListBox";
			this.seriesPEsListBox.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("seriesPEsListBox.RightToLeft")));
			this.seriesPEsListBox.Size = ((System.Drawing.Size)(resources.GetObject("seriesPEsListBox.Size")));
			this.seriesPEsListBox.TabIndex = ((int)(resources.GetObject("seriesPEsListBox.TabIndex")));
			this.seriesPEsListBox.Visible = ((bool)(resources.GetObject("seriesPEsListBox.Visible")));
			this.seriesPEsListBox.SelectedIndexChanged += new System.EventHandler(this.listBoxes_SelectedIndexChanged);
			// 
			// panel7
			// 
			this.panel7.AccessibleDescription = ((string)(resources.GetObject("panel7.AccessibleDescription")));
			this.panel7.AccessibleName = ((string)(resources.GetObject("panel7.AccessibleName")));
			this.panel7.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("panel7.Anchor")));
			this.panel7.AutoScroll = ((bool)(resources.GetObject("panel7.AutoScroll")));
			this.panel7.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("panel7.AutoScrollMargin")));
			this.panel7.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("panel7.AutoScrollMinSize")));
			this.panel7.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("panel7.BackgroundImage")));
			this.panel7.Controls.AddRange(new System.Windows.Forms.Control[] {
            this.seriesRemovePEButton,
            this.seriesAddPEButton});
			this.panel7.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("panel7.Dock")));
			this.panel7.Enabled = ((bool)(resources.GetObject("panel7.Enabled")));
			this.panel7.Font = ((System.Drawing.Font)(resources.GetObject("panel7.Font")));
			this.panel7.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("panel7.ImeMode")));
			this.panel7.Location = ((System.Drawing.Point)(resources.GetObject("panel7.Location")));
			this.panel7.Name = "panel7";
			this.panel7.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("panel7.RightToLeft")));
			this.panel7.Size = ((System.Drawing.Size)(resources.GetObject("panel7.Size")));
			this.panel7.TabIndex = ((int)(resources.GetObject("panel7.TabIndex")));
			this.panel7.Text = resources.GetString("panel7.Text");
			this.panel7.Visible = ((bool)(resources.GetObject("panel7.Visible")));
			// 
			// seriesRemovePEButton
			// 
			this.seriesRemovePEButton.AccessibleDescription = ((string)(resources.GetObject("seriesRemovePEButton.AccessibleDescription")));
			this.seriesRemovePEButton.AccessibleName = ((string)(resources.GetObject("seriesRemovePEButton.AccessibleName")));
			this.seriesRemovePEButton.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("seriesRemovePEButton.Anchor")));
			this.seriesRemovePEButton.AutoSize = ((bool)(resources.GetObject("seriesRemovePEButton.AutoSize")));
			this.seriesRemovePEButton.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("seriesRemovePEButton.BackgroundImage")));
			this.seriesRemovePEButton.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("seriesRemovePEButton.Dock")));
			this.seriesRemovePEButton.Enabled = ((bool)(resources.GetObject("seriesRemovePEButton.Enabled")));
			this.seriesRemovePEButton.Font = ((System.Drawing.Font)(resources.GetObject("seriesRemovePEButton.Font")));
			this.seriesRemovePEButton.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("seriesRemovePEButton.ImeMode")));
			this.seriesRemovePEButton.Location = ((System.Drawing.Point)(resources.GetObject("seriesRemovePEButton.Location")));
			this.seriesRemovePEButton.Name = "seriesRemovePEButton";
			this.seriesRemovePEButton.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("seriesRemovePEButton.RightToLeft")));
			this.seriesRemovePEButton.Size = ((System.Drawing.Size)(resources.GetObject("seriesRemovePEButton.Size")));
			this.seriesRemovePEButton.TabIndex = ((int)(resources.GetObject("seriesRemovePEButton.TabIndex")));
			this.seriesRemovePEButton.Text = resources.GetString("seriesRemovePEButton.Text");
			this.seriesRemovePEButton.Visible = ((bool)(resources.GetObject("seriesRemovePEButton.Visible")));
			this.seriesRemovePEButton.Click += new System.EventHandler(this.removeButtons_Click);
			// 
			// seriesAddPEButton
			// 
			this.seriesAddPEButton.AccessibleDescription = ((string)(resources.GetObject("seriesAddPEButton.AccessibleDescription")));
			this.seriesAddPEButton.AccessibleName = ((string)(resources.GetObject("seriesAddPEButton.AccessibleName")));
			this.seriesAddPEButton.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("seriesAddPEButton.Anchor")));
			this.seriesAddPEButton.AutoSize = ((bool)(resources.GetObject("seriesAddPEButton.AutoSize")));
			this.seriesAddPEButton.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("seriesAddPEButton.BackgroundImage")));
			this.seriesAddPEButton.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("seriesAddPEButton.Dock")));
			this.seriesAddPEButton.Enabled = ((bool)(resources.GetObject("seriesAddPEButton.Enabled")));
			this.seriesAddPEButton.Font = ((System.Drawing.Font)(resources.GetObject("seriesAddPEButton.Font")));
			this.seriesAddPEButton.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("seriesAddPEButton.ImeMode")));
			this.seriesAddPEButton.Location = ((System.Drawing.Point)(resources.GetObject("seriesAddPEButton.Location")));
			this.seriesAddPEButton.Name = "seriesAddPEButton";
			this.seriesAddPEButton.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("seriesAddPEButton.RightToLeft")));
			this.seriesAddPEButton.Size = ((System.Drawing.Size)(resources.GetObject("seriesAddPEButton.Size")));
			this.seriesAddPEButton.TabIndex = ((int)(resources.GetObject("seriesAddPEButton.TabIndex")));
			this.seriesAddPEButton.Text = resources.GetString("seriesAddPEButton.Text");
			this.seriesAddPEButton.Visible = ((bool)(resources.GetObject("seriesAddPEButton.Visible")));
			this.seriesAddPEButton.Click += new System.EventHandler(this.addButtons_Click);
			// 
			// ultraTabPageControl11
			// 
			this.ultraTabPageControl11.AccessibleDescription = ((string)(resources.GetObject("ultraTabPageControl11.AccessibleDescription")));
			this.ultraTabPageControl11.AccessibleName = ((string)(resources.GetObject("ultraTabPageControl11.AccessibleName")));
			this.ultraTabPageControl11.AutoScroll = ((bool)(resources.GetObject("ultraTabPageControl11.AutoScroll")));
			this.ultraTabPageControl11.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl11.AutoScrollMargin")));
			this.ultraTabPageControl11.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl11.AutoScrollMinSize")));
			this.ultraTabPageControl11.Controls.AddRange(new System.Windows.Forms.Control[] {
            this.ultraLabel14,
            this.chartLayerChartTypeEditor});
			this.ultraTabPageControl11.Enabled = ((bool)(resources.GetObject("ultraTabPageControl11.Enabled")));
			this.ultraTabPageControl11.Font = ((System.Drawing.Font)(resources.GetObject("ultraTabPageControl11.Font")));
			this.ultraTabPageControl11.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabPageControl11.ImeMode")));
			this.ultraTabPageControl11.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabPageControl11.Location")));
			this.ultraTabPageControl11.Name = "ultraTabPageControl11";
			this.ultraTabPageControl11.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabPageControl11.RightToLeft")));
			this.ultraTabPageControl11.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl11.Size")));
			// 
			// ultraLabel14
			// 
			this.ultraLabel14.AccessibleDescription = ((string)(resources.GetObject("ultraLabel14.AccessibleDescription")));
			this.ultraLabel14.AccessibleName = ((string)(resources.GetObject("ultraLabel14.AccessibleName")));
			this.ultraLabel14.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("ultraLabel14.Anchor")));
			this.ultraLabel14.AutoSize = ((bool)(resources.GetObject("ultraLabel14.AutoSize")));
			this.ultraLabel14.BackColor = System.Drawing.Color.Transparent;
			this.ultraLabel14.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("ultraLabel14.BackgroundImage")));
			this.ultraLabel14.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("ultraLabel14.Dock")));
			this.ultraLabel14.Enabled = ((bool)(resources.GetObject("ultraLabel14.Enabled")));
			this.ultraLabel14.Font = ((System.Drawing.Font)(resources.GetObject("ultraLabel14.Font")));
			this.ultraLabel14.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraLabel14.ImeMode")));
			this.ultraLabel14.Location = ((System.Drawing.Point)(resources.GetObject("ultraLabel14.Location")));
			this.ultraLabel14.Name = "ultraLabel14";
			this.ultraLabel14.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraLabel14.RightToLeft")));
			this.ultraLabel14.Size = ((System.Drawing.Size)(resources.GetObject("ultraLabel14.Size")));
			this.ultraLabel14.TabIndex = ((int)(resources.GetObject("ultraLabel14.TabIndex")));
			this.ultraLabel14.Text = resources.GetString("ultraLabel14.Text");
			this.ultraLabel14.Visible = ((bool)(resources.GetObject("ultraLabel14.Visible")));
			// 
			// chartLayerChartTypeEditor
			// 
			this.chartLayerChartTypeEditor.AccessibleDescription = ((string)(resources.GetObject("chartLayerChartTypeEditor.AccessibleDescription")));
			this.chartLayerChartTypeEditor.AccessibleName = ((string)(resources.GetObject("chartLayerChartTypeEditor.AccessibleName")));
			this.chartLayerChartTypeEditor.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("chartLayerChartTypeEditor.Anchor")));
			this.chartLayerChartTypeEditor.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("chartLayerChartTypeEditor.BackgroundImage")));
			this.chartLayerChartTypeEditor.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("chartLayerChartTypeEditor.Dock")));
			this.chartLayerChartTypeEditor.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.chartLayerChartTypeEditor.Enabled = ((bool)(resources.GetObject("chartLayerChartTypeEditor.Enabled")));
			this.chartLayerChartTypeEditor.Font = ((System.Drawing.Font)(resources.GetObject("chartLayerChartTypeEditor.Font")));
			this.chartLayerChartTypeEditor.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("chartLayerChartTypeEditor.ImeMode")));
			this.chartLayerChartTypeEditor.Location = ((System.Drawing.Point)(resources.GetObject("chartLayerChartTypeEditor.Location")));
			this.chartLayerChartTypeEditor.Name = "chartLayerChartTypeEditor";
			this.chartLayerChartTypeEditor.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("chartLayerChartTypeEditor.RightToLeft")));
			this.chartLayerChartTypeEditor.Size = ((System.Drawing.Size)(resources.GetObject("chartLayerChartTypeEditor.Size")));
			this.chartLayerChartTypeEditor.TabIndex = ((int)(resources.GetObject("chartLayerChartTypeEditor.TabIndex")));
			this.chartLayerChartTypeEditor.Text = resources.GetString("chartLayerChartTypeEditor.Text");
			this.chartLayerChartTypeEditor.Visible = ((bool)(resources.GetObject("chartLayerChartTypeEditor.Visible")));
			this.chartLayerChartTypeEditor.ValueChanged += new System.EventHandler(this.chartLayerEditors_ValueChanged);
			// 
			// ultraTabPageControl13
			// 
			this.ultraTabPageControl13.AccessibleDescription = ((string)(resources.GetObject("ultraTabPageControl13.AccessibleDescription")));
			this.ultraTabPageControl13.AccessibleName = ((string)(resources.GetObject("ultraTabPageControl13.AccessibleName")));
			this.ultraTabPageControl13.AutoScroll = ((bool)(resources.GetObject("ultraTabPageControl13.AutoScroll")));
			this.ultraTabPageControl13.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl13.AutoScrollMargin")));
			this.ultraTabPageControl13.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl13.AutoScrollMinSize")));
			this.ultraTabPageControl13.Controls.AddRange(new System.Windows.Forms.Control[] {
            this.chartLayerAxisY2Label,
            this.chartLayerAxisY2Editor,
            this.ultraLabel11,
            this.chartLayerChartAreaEditor,
            this.chartLayerAxisXEditor,
            this.chartLayerAxisXLabel,
            this.chartLayerAxisYLabel,
            this.chartLayerAxisYEditor,
            this.chartLayerAxisInformationLabel});
			this.ultraTabPageControl13.Enabled = ((bool)(resources.GetObject("ultraTabPageControl13.Enabled")));
			this.ultraTabPageControl13.Font = ((System.Drawing.Font)(resources.GetObject("ultraTabPageControl13.Font")));
			this.ultraTabPageControl13.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabPageControl13.ImeMode")));
			this.ultraTabPageControl13.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabPageControl13.Location")));
			this.ultraTabPageControl13.Name = "ultraTabPageControl13";
			this.ultraTabPageControl13.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabPageControl13.RightToLeft")));
			this.ultraTabPageControl13.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl13.Size")));
			// 
			// chartLayerAxisY2Label
			// 
			this.chartLayerAxisY2Label.AccessibleDescription = ((string)(resources.GetObject("chartLayerAxisY2Label.AccessibleDescription")));
			this.chartLayerAxisY2Label.AccessibleName = ((string)(resources.GetObject("chartLayerAxisY2Label.AccessibleName")));
			this.chartLayerAxisY2Label.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("chartLayerAxisY2Label.Anchor")));
			appearance19.TextHAlign = Infragistics.Win.HAlign.Right;
			this.chartLayerAxisY2Label.Appearance = appearance19;
			this.chartLayerAxisY2Label.AutoSize = ((bool)(resources.GetObject("chartLayerAxisY2Label.AutoSize")));
			this.chartLayerAxisY2Label.BackColor = System.Drawing.Color.Transparent;
			this.chartLayerAxisY2Label.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("chartLayerAxisY2Label.BackgroundImage")));
			this.chartLayerAxisY2Label.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("chartLayerAxisY2Label.Dock")));
			this.chartLayerAxisY2Label.Enabled = ((bool)(resources.GetObject("chartLayerAxisY2Label.Enabled")));
			this.chartLayerAxisY2Label.Font = ((System.Drawing.Font)(resources.GetObject("chartLayerAxisY2Label.Font")));
			this.chartLayerAxisY2Label.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("chartLayerAxisY2Label.ImeMode")));
			this.chartLayerAxisY2Label.Location = ((System.Drawing.Point)(resources.GetObject("chartLayerAxisY2Label.Location")));
			this.chartLayerAxisY2Label.Name = "chartLayerAxisY2Label";
			this.chartLayerAxisY2Label.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("chartLayerAxisY2Label.RightToLeft")));
			this.chartLayerAxisY2Label.Size = ((System.Drawing.Size)(resources.GetObject("chartLayerAxisY2Label.Size")));
			this.chartLayerAxisY2Label.TabIndex = ((int)(resources.GetObject("chartLayerAxisY2Label.TabIndex")));
			this.chartLayerAxisY2Label.Text = resources.GetString("chartLayerAxisY2Label.Text");
			this.chartLayerAxisY2Label.Visible = ((bool)(resources.GetObject("chartLayerAxisY2Label.Visible")));
			// 
			// chartLayerAxisY2Editor
			// 
			this.chartLayerAxisY2Editor.AccessibleDescription = ((string)(resources.GetObject("chartLayerAxisY2Editor.AccessibleDescription")));
			this.chartLayerAxisY2Editor.AccessibleName = ((string)(resources.GetObject("chartLayerAxisY2Editor.AccessibleName")));
			this.chartLayerAxisY2Editor.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("chartLayerAxisY2Editor.Anchor")));
			this.chartLayerAxisY2Editor.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("chartLayerAxisY2Editor.BackgroundImage")));
			this.chartLayerAxisY2Editor.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("chartLayerAxisY2Editor.Dock")));
			this.chartLayerAxisY2Editor.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.chartLayerAxisY2Editor.Enabled = ((bool)(resources.GetObject("chartLayerAxisY2Editor.Enabled")));
			this.chartLayerAxisY2Editor.Font = ((System.Drawing.Font)(resources.GetObject("chartLayerAxisY2Editor.Font")));
			this.chartLayerAxisY2Editor.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("chartLayerAxisY2Editor.ImeMode")));
			this.chartLayerAxisY2Editor.Location = ((System.Drawing.Point)(resources.GetObject("chartLayerAxisY2Editor.Location")));
			this.chartLayerAxisY2Editor.Name = "chartLayerAxisY2Editor";
			this.chartLayerAxisY2Editor.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("chartLayerAxisY2Editor.RightToLeft")));
			this.chartLayerAxisY2Editor.Size = ((System.Drawing.Size)(resources.GetObject("chartLayerAxisY2Editor.Size")));
			this.chartLayerAxisY2Editor.TabIndex = ((int)(resources.GetObject("chartLayerAxisY2Editor.TabIndex")));
			this.chartLayerAxisY2Editor.Text = resources.GetString("chartLayerAxisY2Editor.Text");
			this.chartLayerAxisY2Editor.Visible = ((bool)(resources.GetObject("chartLayerAxisY2Editor.Visible")));
			this.chartLayerAxisY2Editor.ValueChanged += new System.EventHandler(this.chartLayerEditors_ValueChanged);
			// 
			// ultraLabel11
			// 
			this.ultraLabel11.AccessibleDescription = ((string)(resources.GetObject("ultraLabel11.AccessibleDescription")));
			this.ultraLabel11.AccessibleName = ((string)(resources.GetObject("ultraLabel11.AccessibleName")));
			this.ultraLabel11.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("ultraLabel11.Anchor")));
			appearance1.TextHAlign = Infragistics.Win.HAlign.Right;
			this.ultraLabel11.Appearance = appearance1;
			this.ultraLabel11.AutoSize = ((bool)(resources.GetObject("ultraLabel11.AutoSize")));
			this.ultraLabel11.BackColor = System.Drawing.Color.Transparent;
			this.ultraLabel11.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("ultraLabel11.BackgroundImage")));
			this.ultraLabel11.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("ultraLabel11.Dock")));
			this.ultraLabel11.Enabled = ((bool)(resources.GetObject("ultraLabel11.Enabled")));
			this.ultraLabel11.Font = ((System.Drawing.Font)(resources.GetObject("ultraLabel11.Font")));
			this.ultraLabel11.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraLabel11.ImeMode")));
			this.ultraLabel11.Location = ((System.Drawing.Point)(resources.GetObject("ultraLabel11.Location")));
			this.ultraLabel11.Name = "ultraLabel11";
			this.ultraLabel11.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraLabel11.RightToLeft")));
			this.ultraLabel11.Size = ((System.Drawing.Size)(resources.GetObject("ultraLabel11.Size")));
			this.ultraLabel11.TabIndex = ((int)(resources.GetObject("ultraLabel11.TabIndex")));
			this.ultraLabel11.Text = resources.GetString("ultraLabel11.Text");
			this.ultraLabel11.Visible = ((bool)(resources.GetObject("ultraLabel11.Visible")));
			// 
			// chartLayerChartAreaEditor
			// 
			this.chartLayerChartAreaEditor.AccessibleDescription = ((string)(resources.GetObject("chartLayerChartAreaEditor.AccessibleDescription")));
			this.chartLayerChartAreaEditor.AccessibleName = ((string)(resources.GetObject("chartLayerChartAreaEditor.AccessibleName")));
			this.chartLayerChartAreaEditor.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("chartLayerChartAreaEditor.Anchor")));
			this.chartLayerChartAreaEditor.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("chartLayerChartAreaEditor.BackgroundImage")));
			this.chartLayerChartAreaEditor.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("chartLayerChartAreaEditor.Dock")));
			this.chartLayerChartAreaEditor.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.chartLayerChartAreaEditor.Enabled = ((bool)(resources.GetObject("chartLayerChartAreaEditor.Enabled")));
			this.chartLayerChartAreaEditor.Font = ((System.Drawing.Font)(resources.GetObject("chartLayerChartAreaEditor.Font")));
			this.chartLayerChartAreaEditor.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("chartLayerChartAreaEditor.ImeMode")));
			this.chartLayerChartAreaEditor.Location = ((System.Drawing.Point)(resources.GetObject("chartLayerChartAreaEditor.Location")));
			this.chartLayerChartAreaEditor.Name = "chartLayerChartAreaEditor";
			this.chartLayerChartAreaEditor.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("chartLayerChartAreaEditor.RightToLeft")));
			this.chartLayerChartAreaEditor.Size = ((System.Drawing.Size)(resources.GetObject("chartLayerChartAreaEditor.Size")));
			this.chartLayerChartAreaEditor.TabIndex = ((int)(resources.GetObject("chartLayerChartAreaEditor.TabIndex")));
			this.chartLayerChartAreaEditor.Text = resources.GetString("chartLayerChartAreaEditor.Text");
			this.chartLayerChartAreaEditor.Visible = ((bool)(resources.GetObject("chartLayerChartAreaEditor.Visible")));
			this.chartLayerChartAreaEditor.ValueChanged += new System.EventHandler(this.chartLayerEditors_ValueChanged);
			// 
			// chartLayerAxisXEditor
			// 
			this.chartLayerAxisXEditor.AccessibleDescription = ((string)(resources.GetObject("chartLayerAxisXEditor.AccessibleDescription")));
			this.chartLayerAxisXEditor.AccessibleName = ((string)(resources.GetObject("chartLayerAxisXEditor.AccessibleName")));
			this.chartLayerAxisXEditor.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("chartLayerAxisXEditor.Anchor")));
			this.chartLayerAxisXEditor.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("chartLayerAxisXEditor.BackgroundImage")));
			this.chartLayerAxisXEditor.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("chartLayerAxisXEditor.Dock")));
			this.chartLayerAxisXEditor.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.chartLayerAxisXEditor.Enabled = ((bool)(resources.GetObject("chartLayerAxisXEditor.Enabled")));
			this.chartLayerAxisXEditor.Font = ((System.Drawing.Font)(resources.GetObject("chartLayerAxisXEditor.Font")));
			this.chartLayerAxisXEditor.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("chartLayerAxisXEditor.ImeMode")));
			this.chartLayerAxisXEditor.Location = ((System.Drawing.Point)(resources.GetObject("chartLayerAxisXEditor.Location")));
			this.chartLayerAxisXEditor.Name = "chartLayerAxisXEditor";
			this.chartLayerAxisXEditor.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("chartLayerAxisXEditor.RightToLeft")));
			this.chartLayerAxisXEditor.Size = ((System.Drawing.Size)(resources.GetObject("chartLayerAxisXEditor.Size")));
			this.chartLayerAxisXEditor.TabIndex = ((int)(resources.GetObject("chartLayerAxisXEditor.TabIndex")));
			this.chartLayerAxisXEditor.Text = resources.GetString("chartLayerAxisXEditor.Text");
			this.chartLayerAxisXEditor.Visible = ((bool)(resources.GetObject("chartLayerAxisXEditor.Visible")));
			this.chartLayerAxisXEditor.ValueChanged += new System.EventHandler(this.chartLayerEditors_ValueChanged);
			// 
			// chartLayerAxisXLabel
			// 
			this.chartLayerAxisXLabel.AccessibleDescription = ((string)(resources.GetObject("chartLayerAxisXLabel.AccessibleDescription")));
			this.chartLayerAxisXLabel.AccessibleName = ((string)(resources.GetObject("chartLayerAxisXLabel.AccessibleName")));
			this.chartLayerAxisXLabel.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("chartLayerAxisXLabel.Anchor")));
			appearance7.TextHAlign = Infragistics.Win.HAlign.Right;
			this.chartLayerAxisXLabel.Appearance = appearance7;
			this.chartLayerAxisXLabel.AutoSize = ((bool)(resources.GetObject("chartLayerAxisXLabel.AutoSize")));
			this.chartLayerAxisXLabel.BackColor = System.Drawing.Color.Transparent;
			this.chartLayerAxisXLabel.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("chartLayerAxisXLabel.BackgroundImage")));
			this.chartLayerAxisXLabel.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("chartLayerAxisXLabel.Dock")));
			this.chartLayerAxisXLabel.Enabled = ((bool)(resources.GetObject("chartLayerAxisXLabel.Enabled")));
			this.chartLayerAxisXLabel.Font = ((System.Drawing.Font)(resources.GetObject("chartLayerAxisXLabel.Font")));
			this.chartLayerAxisXLabel.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("chartLayerAxisXLabel.ImeMode")));
			this.chartLayerAxisXLabel.Location = ((System.Drawing.Point)(resources.GetObject("chartLayerAxisXLabel.Location")));
			this.chartLayerAxisXLabel.Name = "chartLayerAxisXLabel";
			this.chartLayerAxisXLabel.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("chartLayerAxisXLabel.RightToLeft")));
			this.chartLayerAxisXLabel.Size = ((System.Drawing.Size)(resources.GetObject("chartLayerAxisXLabel.Size")));
			this.chartLayerAxisXLabel.TabIndex = ((int)(resources.GetObject("chartLayerAxisXLabel.TabIndex")));
			this.chartLayerAxisXLabel.Text = resources.GetString("chartLayerAxisXLabel.Text");
			this.chartLayerAxisXLabel.Visible = ((bool)(resources.GetObject("chartLayerAxisXLabel.Visible")));
			// 
			// chartLayerAxisYLabel
			// 
			this.chartLayerAxisYLabel.AccessibleDescription = ((string)(resources.GetObject("chartLayerAxisYLabel.AccessibleDescription")));
			this.chartLayerAxisYLabel.AccessibleName = ((string)(resources.GetObject("chartLayerAxisYLabel.AccessibleName")));
			this.chartLayerAxisYLabel.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("chartLayerAxisYLabel.Anchor")));
			appearance13.TextHAlign = Infragistics.Win.HAlign.Right;
			this.chartLayerAxisYLabel.Appearance = appearance13;
			this.chartLayerAxisYLabel.AutoSize = ((bool)(resources.GetObject("chartLayerAxisYLabel.AutoSize")));
			this.chartLayerAxisYLabel.BackColor = System.Drawing.Color.Transparent;
			this.chartLayerAxisYLabel.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("chartLayerAxisYLabel.BackgroundImage")));
			this.chartLayerAxisYLabel.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("chartLayerAxisYLabel.Dock")));
			this.chartLayerAxisYLabel.Enabled = ((bool)(resources.GetObject("chartLayerAxisYLabel.Enabled")));
			this.chartLayerAxisYLabel.Font = ((System.Drawing.Font)(resources.GetObject("chartLayerAxisYLabel.Font")));
			this.chartLayerAxisYLabel.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("chartLayerAxisYLabel.ImeMode")));
			this.chartLayerAxisYLabel.Location = ((System.Drawing.Point)(resources.GetObject("chartLayerAxisYLabel.Location")));
			this.chartLayerAxisYLabel.Name = "chartLayerAxisYLabel";
			this.chartLayerAxisYLabel.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("chartLayerAxisYLabel.RightToLeft")));
			this.chartLayerAxisYLabel.Size = ((System.Drawing.Size)(resources.GetObject("chartLayerAxisYLabel.Size")));
			this.chartLayerAxisYLabel.TabIndex = ((int)(resources.GetObject("chartLayerAxisYLabel.TabIndex")));
			this.chartLayerAxisYLabel.Text = resources.GetString("chartLayerAxisYLabel.Text");
			this.chartLayerAxisYLabel.Visible = ((bool)(resources.GetObject("chartLayerAxisYLabel.Visible")));
			// 
			// chartLayerAxisYEditor
			// 
			this.chartLayerAxisYEditor.AccessibleDescription = ((string)(resources.GetObject("chartLayerAxisYEditor.AccessibleDescription")));
			this.chartLayerAxisYEditor.AccessibleName = ((string)(resources.GetObject("chartLayerAxisYEditor.AccessibleName")));
			this.chartLayerAxisYEditor.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("chartLayerAxisYEditor.Anchor")));
			this.chartLayerAxisYEditor.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("chartLayerAxisYEditor.BackgroundImage")));
			this.chartLayerAxisYEditor.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("chartLayerAxisYEditor.Dock")));
			this.chartLayerAxisYEditor.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.chartLayerAxisYEditor.Enabled = ((bool)(resources.GetObject("chartLayerAxisYEditor.Enabled")));
			this.chartLayerAxisYEditor.Font = ((System.Drawing.Font)(resources.GetObject("chartLayerAxisYEditor.Font")));
			this.chartLayerAxisYEditor.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("chartLayerAxisYEditor.ImeMode")));
			this.chartLayerAxisYEditor.Location = ((System.Drawing.Point)(resources.GetObject("chartLayerAxisYEditor.Location")));
			this.chartLayerAxisYEditor.Name = "chartLayerAxisYEditor";
			this.chartLayerAxisYEditor.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("chartLayerAxisYEditor.RightToLeft")));
			this.chartLayerAxisYEditor.Size = ((System.Drawing.Size)(resources.GetObject("chartLayerAxisYEditor.Size")));
			this.chartLayerAxisYEditor.TabIndex = ((int)(resources.GetObject("chartLayerAxisYEditor.TabIndex")));
			this.chartLayerAxisYEditor.Text = resources.GetString("chartLayerAxisYEditor.Text");
			this.chartLayerAxisYEditor.Visible = ((bool)(resources.GetObject("chartLayerAxisYEditor.Visible")));
			this.chartLayerAxisYEditor.ValueChanged += new System.EventHandler(this.chartLayerEditors_ValueChanged);
			// 
			// chartLayerAxisInformationLabel
			// 
			this.chartLayerAxisInformationLabel.AccessibleDescription = ((string)(resources.GetObject("chartLayerAxisInformationLabel.AccessibleDescription")));
			this.chartLayerAxisInformationLabel.AccessibleName = ((string)(resources.GetObject("chartLayerAxisInformationLabel.AccessibleName")));
			this.chartLayerAxisInformationLabel.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("chartLayerAxisInformationLabel.Anchor")));
			appearance14.ForeColor = System.Drawing.Color.Red;
			this.chartLayerAxisInformationLabel.Appearance = appearance14;
			this.chartLayerAxisInformationLabel.AutoSize = ((bool)(resources.GetObject("chartLayerAxisInformationLabel.AutoSize")));
			this.chartLayerAxisInformationLabel.BackColor = System.Drawing.Color.Transparent;
			this.chartLayerAxisInformationLabel.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("chartLayerAxisInformationLabel.BackgroundImage")));
			this.chartLayerAxisInformationLabel.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("chartLayerAxisInformationLabel.Dock")));
			this.chartLayerAxisInformationLabel.Enabled = ((bool)(resources.GetObject("chartLayerAxisInformationLabel.Enabled")));
			this.chartLayerAxisInformationLabel.Font = ((System.Drawing.Font)(resources.GetObject("chartLayerAxisInformationLabel.Font")));
			this.chartLayerAxisInformationLabel.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("chartLayerAxisInformationLabel.ImeMode")));
			this.chartLayerAxisInformationLabel.Location = ((System.Drawing.Point)(resources.GetObject("chartLayerAxisInformationLabel.Location")));
			this.chartLayerAxisInformationLabel.Name = "chartLayerAxisInformationLabel";
			this.chartLayerAxisInformationLabel.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("chartLayerAxisInformationLabel.RightToLeft")));
			this.chartLayerAxisInformationLabel.Size = ((System.Drawing.Size)(resources.GetObject("chartLayerAxisInformationLabel.Size")));
			this.chartLayerAxisInformationLabel.TabIndex = ((int)(resources.GetObject("chartLayerAxisInformationLabel.TabIndex")));
			this.chartLayerAxisInformationLabel.Text = resources.GetString("chartLayerAxisInformationLabel.Text");
			this.chartLayerAxisInformationLabel.Visible = ((bool)(resources.GetObject("chartLayerAxisInformationLabel.Visible")));
			// 
			// ultraTabPageControl14
			// 
			this.ultraTabPageControl14.AccessibleDescription = ((string)(resources.GetObject("ultraTabPageControl14.AccessibleDescription")));
			this.ultraTabPageControl14.AccessibleName = ((string)(resources.GetObject("ultraTabPageControl14.AccessibleName")));
			this.ultraTabPageControl14.AutoScroll = ((bool)(resources.GetObject("ultraTabPageControl14.AutoScroll")));
			this.ultraTabPageControl14.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl14.AutoScrollMargin")));
			this.ultraTabPageControl14.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl14.AutoScrollMinSize")));
			this.ultraTabPageControl14.Controls.AddRange(new System.Windows.Forms.Control[] {
            this.chartLayerSeriesListBox,
            this.ultraLabel1});
			this.ultraTabPageControl14.Enabled = ((bool)(resources.GetObject("ultraTabPageControl14.Enabled")));
			this.ultraTabPageControl14.Font = ((System.Drawing.Font)(resources.GetObject("ultraTabPageControl14.Font")));
			this.ultraTabPageControl14.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabPageControl14.ImeMode")));
			this.ultraTabPageControl14.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabPageControl14.Location")));
			this.ultraTabPageControl14.Name = "ultraTabPageControl14";
			this.ultraTabPageControl14.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabPageControl14.RightToLeft")));
			this.ultraTabPageControl14.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl14.Size")));
			// 
			// chartLayerSeriesListBox
			// 
			this.chartLayerSeriesListBox.AccessibleDescription = ((string)(resources.GetObject("chartLayerSeriesListBox.AccessibleDescription")));
			this.chartLayerSeriesListBox.AccessibleName = ((string)(resources.GetObject("chartLayerSeriesListBox.AccessibleName")));
			this.chartLayerSeriesListBox.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("chartLayerSeriesListBox.Anchor")));
			this.chartLayerSeriesListBox.AutoScroll = ((bool)(resources.GetObject("chartLayerSeriesListBox.AutoScroll")));
			this.chartLayerSeriesListBox.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("chartLayerSeriesListBox.AutoScrollMargin")));
			this.chartLayerSeriesListBox.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("chartLayerSeriesListBox.AutoScrollMinSize")));
			this.chartLayerSeriesListBox.BackColor = System.Drawing.SystemColors.Window;
			this.chartLayerSeriesListBox.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("chartLayerSeriesListBox.BackgroundImage")));
			this.chartLayerSeriesListBox.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("chartLayerSeriesListBox.Dock")));
			this.chartLayerSeriesListBox.Enabled = ((bool)(resources.GetObject("chartLayerSeriesListBox.Enabled")));
			this.chartLayerSeriesListBox.Font = ((System.Drawing.Font)(resources.GetObject("chartLayerSeriesListBox.Font")));
			this.chartLayerSeriesListBox.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("chartLayerSeriesListBox.ImeMode")));
			this.chartLayerSeriesListBox.Location = ((System.Drawing.Point)(resources.GetObject("chartLayerSeriesListBox.Location")));
			this.chartLayerSeriesListBox.Name = "chartLayerSeriesListBox";
			this.chartLayerSeriesListBox.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("chartLayerSeriesListBox.RightToLeft")));
			this.chartLayerSeriesListBox.Size = ((System.Drawing.Size)(resources.GetObject("chartLayerSeriesListBox.Size")));
			this.chartLayerSeriesListBox.TabIndex = ((int)(resources.GetObject("chartLayerSeriesListBox.TabIndex")));
			this.chartLayerSeriesListBox.Visible = ((bool)(resources.GetObject("chartLayerSeriesListBox.Visible")));
			this.chartLayerSeriesListBox.SelectedIndexChanged += new System.EventHandler(this.listBoxes_SelectedIndexChanged);
			// 
			// ultraLabel1
			// 
			this.ultraLabel1.AccessibleDescription = ((string)(resources.GetObject("ultraLabel1.AccessibleDescription")));
			this.ultraLabel1.AccessibleName = ((string)(resources.GetObject("ultraLabel1.AccessibleName")));
			this.ultraLabel1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("ultraLabel1.Anchor")));
			appearance22.FontData.BoldAsString = resources.GetString("resource.BoldAsString");
			appearance22.FontData.ItalicAsString = resources.GetString("resource.ItalicAsString");
			appearance22.FontData.Name = resources.GetString("resource.Name");
			appearance22.FontData.SizeInPoints = ((float)(resources.GetObject("resource.SizeInPoints")));
			appearance22.FontData.StrikeoutAsString = resources.GetString("resource.StrikeoutAsString");
			appearance22.FontData.UnderlineAsString = resources.GetString("resource.UnderlineAsString");
			this.ultraLabel1.Appearance = appearance22;
		}
    }
}
