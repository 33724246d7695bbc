namespace Infragistics.UltraChart.Design
{
	using System;
	using System.Drawing;
	using System.Windows.Forms;
	using Infragistics.UltraChart.Resources.Appearance;

	public partial class ChartWizardPane : System.Windows.Forms.UserControl
	{
		/// <summary>Number of wizard steps (tabs).</summary>
		internal int TabCount
		{
			get { return this.tabControl1.TabCount; }
		}

		/// <summary>
		/// Creates the pane's controls: a heading, and one tab per step, each with the step's
		/// settings on the left and a host panel on the right that takes the preview (panel6)
		/// when its tab is selected.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.tabControl1 = new System.Windows.Forms.TabControl();
			this.panel1 = new System.Windows.Forms.Panel();
			this.panel2 = new System.Windows.Forms.Panel();
			this.panel3 = new System.Windows.Forms.Panel();
			this.panel4 = new System.Windows.Forms.Panel();
			this.panel5 = new System.Windows.Forms.Panel();
			this.splitter1 = new System.Windows.Forms.Splitter();
			this.panel6 = new System.Windows.Forms.Panel();
			this.panel7 = new System.Windows.Forms.Panel();
			this.ultraChart1 = new Infragistics.Win.UltraWinChart.UltraChart();
			this.panel8 = new System.Windows.Forms.Panel();
			this.panel10 = new System.Windows.Forms.Panel();
			this.newLabelControl1 = new Infragistics.UltraChart.Design.NewLabelControl();
			this.panel11 = new System.Windows.Forms.Panel();
			this.panel12 = new System.Windows.Forms.Panel();
			this.panel13 = new System.Windows.Forms.Panel();
			this.panel14 = new System.Windows.Forms.Panel();
			this.splitter2 = new System.Windows.Forms.Splitter();
			this.panel15 = new System.Windows.Forms.Panel();
			this.panel16 = new System.Windows.Forms.Panel();
			this.panel17 = new System.Windows.Forms.Panel();
			this.panel18 = new System.Windows.Forms.Panel();
			this.label1 = new System.Windows.Forms.Label();
			this.pictureBox11 = new System.Windows.Forms.PictureBox();
			this.panel19 = new System.Windows.Forms.Panel();
			this.checkBox1 = new System.Windows.Forms.CheckBox();
			this.checkBox2 = new System.Windows.Forms.CheckBox();
			this.panel20 = new System.Windows.Forms.Panel();
			this.listBox1 = new Infragistics.UltraChart.Design.RoundBorderListBox();
			this.checkBox4 = new System.Windows.Forms.CheckBox();
			this.panel21 = new System.Windows.Forms.Panel();
			this.panel22 = new System.Windows.Forms.Panel();
			this.splitter3 = new System.Windows.Forms.Splitter();
			this.panel24 = new System.Windows.Forms.Panel();
			this.newLabelControl2 = new Infragistics.UltraChart.Design.NewLabelControl();
			this.titleWithFont1 = new Infragistics.UltraChart.Design.TitleWithFont();
			this.titleWithFont2 = new Infragistics.UltraChart.Design.TitleWithFont();
			this.titleWithFont3 = new Infragistics.UltraChart.Design.TitleWithFont();
			this.titleWithFont4 = new Infragistics.UltraChart.Design.TitleWithFont();
			this.newLabelControl3 = new Infragistics.UltraChart.Design.NewLabelControl();
			this.newLabelControl4 = new Infragistics.UltraChart.Design.NewLabelControl();
			this.newLabelControl5 = new Infragistics.UltraChart.Design.NewLabelControl();
			this.panel25 = new System.Windows.Forms.Panel();
			this.panel26 = new System.Windows.Forms.Panel();
			this.panel27 = new System.Windows.Forms.Panel();
			this.panel28 = new System.Windows.Forms.Panel();
			this.panel23 = new System.Windows.Forms.Panel();
			this.charttype = new System.Windows.Forms.TabPage();
			this.chartdata = new System.Windows.Forms.TabPage();
			this.charttitle = new System.Windows.Forms.TabPage();
			this.colormodel = new System.Windows.Forms.TabPage();
			this.panel29 = new System.Windows.Forms.Panel();
			this.panel30 = new System.Windows.Forms.Panel();
			this.panel31 = new System.Windows.Forms.Panel();
			this.panel32 = new System.Windows.Forms.Panel();
			this.panel33 = new System.Windows.Forms.Panel();
			this.panel34 = new System.Windows.Forms.Panel();
			this.panel35 = new System.Windows.Forms.Panel();
			this.splitter4 = new System.Windows.Forms.Splitter();
			this.panel36 = new System.Windows.Forms.Panel();
			this.listBox2 = new Infragistics.UltraChart.Design.RoundBorderListBox();
			this.newLabelControl6 = new Infragistics.UltraChart.Design.NewLabelControl();
			this.newLabelControl7 = new Infragistics.UltraChart.Design.NewLabelControl();
			this.newLabelControl8 = new Infragistics.UltraChart.Design.NewLabelControl();
			this.newLabelControl9 = new Infragistics.UltraChart.Design.NewLabelControl();
			this.axes = new System.Windows.Forms.TabPage();
			this.splitter6 = new System.Windows.Forms.Splitter();
			this.splitter7 = new System.Windows.Forms.Splitter();
			this.panel41 = new System.Windows.Forms.Panel();
			this.panel42 = new System.Windows.Forms.Panel();
			this.panel43 = new System.Windows.Forms.Panel();
			this.splitter8 = new System.Windows.Forms.Splitter();
			this.panel44 = new System.Windows.Forms.Panel();
			this.panel45 = new System.Windows.Forms.Panel();
			this.panel46 = new System.Windows.Forms.Panel();
			this.panel47 = new System.Windows.Forms.Panel();
			this.panel48 = new System.Windows.Forms.Panel();
			this.newLabelControl12 = new Infragistics.UltraChart.Design.NewLabelControl();
			this.checkBox5 = new System.Windows.Forms.CheckBox();
			this.checkBox6 = new System.Windows.Forms.CheckBox();
			this.checkBox7 = new System.Windows.Forms.CheckBox();
			this.checkBox8 = new System.Windows.Forms.CheckBox();
			this.newLabelControl13 = new Infragistics.UltraChart.Design.NewLabelControl();
			this.panel54 = new System.Windows.Forms.Panel();
			this.panel55 = new System.Windows.Forms.Panel();
			this.panel56 = new System.Windows.Forms.Panel();
			this.panel57 = new System.Windows.Forms.Panel();
			this.panel58 = new System.Windows.Forms.Panel();
			this.splitter9 = new System.Windows.Forms.Splitter();
			this.panel59 = new System.Windows.Forms.Panel();
			this.showLegend = new System.Windows.Forms.CheckBox();
			this.newLabelControl14 = new Infragistics.UltraChart.Design.NewLabelControl();
			this.radioButton1 = new System.Windows.Forms.RadioButton();
			this.radioButton2 = new System.Windows.Forms.RadioButton();
			this.radioButton3 = new System.Windows.Forms.RadioButton();
			this.radioButton4 = new System.Windows.Forms.RadioButton();
			this.panel60 = new System.Windows.Forms.Panel();
			this.panel61 = new System.Windows.Forms.Panel();
			this.panel62 = new System.Windows.Forms.Panel();
			this.panel63 = new System.Windows.Forms.Panel();
			this.panel64 = new System.Windows.Forms.Panel();
			this.splitter12 = new System.Windows.Forms.Splitter();
			this.panel65 = new System.Windows.Forms.Panel();
			this.checkBox9 = new System.Windows.Forms.CheckBox();
			this.checkBox10 = new System.Windows.Forms.CheckBox();
			this.checkBox11 = new System.Windows.Forms.CheckBox();
			this.checkBox12 = new System.Windows.Forms.CheckBox();
			this.pictureBox1 = new System.Windows.Forms.PictureBox();
			this.label3 = new System.Windows.Forms.Label();
			this.pictureBox2 = new System.Windows.Forms.PictureBox();
			this.label4 = new System.Windows.Forms.Label();
			this.cmdUnbindFromDataSource2 = new Infragistics.Win.Misc.UltraButton();
			this.propertyGrid1 = new Infragistics.Shared.UltraPropPagePropertyGrid();
			this.panel9 = new System.Windows.Forms.Panel();
			this.splitter5 = new System.Windows.Forms.Splitter();
			this.listBox3 = new Infragistics.UltraChart.Design.RoundBorderListBox();
			this.pictureBox14 = new System.Windows.Forms.PictureBox();
			this.roundRectGroupBox2 = new Infragistics.UltraChart.Design.RoundRectGroupBox();
			this.roundRectTextBox1 = new Infragistics.UltraChart.Design.RoundRectTextBox();
			this.pictureBox4 = new System.Windows.Forms.PictureBox();
			this.label5 = new System.Windows.Forms.Label();
			this.ultraColorPicker1 = new Infragistics.Win.UltraWinEditors.UltraColorPicker();
			this.ultraColorPicker2 = new Infragistics.Win.UltraWinEditors.UltraColorPicker();
			this.datalabels = new System.Windows.Forms.TabPage();
			this.legend = new System.Windows.Forms.TabPage();
			this.roundRectGroupBox3 = new Infragistics.UltraChart.Design.RoundRectGroupBox();
			this.ultraButton1 = new Infragistics.Win.Misc.UltraButton();
			this.roundRectGroupBox4 = new Infragistics.UltraChart.Design.RoundRectGroupBox();
			this.numericUpDown1 = new System.Windows.Forms.NumericUpDown();
			this.label2 = new System.Windows.Forms.Label();
			this.panel37 = new System.Windows.Forms.Panel();
			this.panel38 = new System.Windows.Forms.Panel();
			this.pictureBox15 = new System.Windows.Forms.PictureBox();
			this.label6 = new System.Windows.Forms.Label();
			this.axisWizardTabControl = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
			this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
			this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.listBox4 = new Infragistics.UltraChart.Design.RoundBorderListBox();
			this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.gridControl1 = new Infragistics.UltraChart.Resources.Editor.GridControl();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();

			this.rng = new System.Random();
			this.formatString = new string[7];
			this.render = new Infragistics.UltraChart.Render.GDIRenderer();
			this.textBrush = Brushes.Black;
			this.selectedTextBrush = Brushes.White;
			this.disabledTextBrush = Brushes.Gray;
			this.DatApp = new ChartTextAppearance();

			this.SuspendLayout();
			//
			// heading
			//
			this.newLabelControl1.Dock = DockStyle.Top;
			this.newLabelControl1.Height = 64;
			//
			// the preview: panel6 > panel7 > ultraChart1 (added on Load)
			//
			this.panel6.Dock = DockStyle.Fill;
			this.panel7.Dock = DockStyle.Fill;
			this.panel6.Controls.Add(this.panel7);
			this.ultraChart1.Dock = DockStyle.Fill;
			//
			// chart type
			//
			this.listBox1.Dock = DockStyle.Fill;
			this.panel21.Controls.Add(this.listBox1);
			this.AddStep(this.charttype, "charttype", this.panel21, this.panel20);
			this.panel20.Controls.Add(this.panel6);
			//
			// chart data
			//
			this.numericUpDown1.Minimum = -1;
			this.numericUpDown1.Maximum = 100;
			this.propertyGrid1.Dock = DockStyle.Fill;
			this.propertyGrid1.ToolbarVisible = false;
			this.panel37.Controls.Add(this.propertyGrid1);
			this.Stack(this.panel37, this.label1, this.cmdUnbindFromDataSource2, this.checkBox2, this.checkBox1, this.checkBox4, this.label2, this.numericUpDown1);
			this.label1.Height = 48;
			this.AddStep(this.chartdata, "chartdata", this.panel37, this.panel15);
			//
			// titles
			//
			this.Stack(this.panel24, this.label6, this.newLabelControl2, this.titleWithFont1, this.newLabelControl3, this.titleWithFont2,
				this.newLabelControl4, this.titleWithFont3, this.newLabelControl5, this.titleWithFont4);
			this.label6.Height = 48;
			this.newLabelControl2.Height = this.newLabelControl3.Height = this.newLabelControl4.Height = this.newLabelControl5.Height = 22;
			this.AddStep(this.charttitle, "charttitle", this.panel24, this.panel23);
			//
			// colour model
			//
			this.Stack(this.roundRectGroupBox4, this.newLabelControl8, this.ultraColorPicker1, this.newLabelControl9, this.ultraColorPicker2);
			this.newLabelControl8.Height = this.newLabelControl9.Height = 44;
			this.ultraColorPicker1.Height = this.ultraColorPicker2.Height = 24;
			this.roundRectGroupBox4.Height = 136;
			this.listBox3.Dock = DockStyle.Fill;
			this.panel29.Controls.Add(this.listBox3);
			this.Stack(this.panel29, this.newLabelControl6, this.listBox2, this.newLabelControl7, this.roundRectGroupBox4);
			this.listBox2.Height = 160;
			this.newLabelControl6.Height = 44;
			this.newLabelControl7.Height = 52;
			this.AddStep(this.colormodel, "colormodel", this.panel29, this.panel36);
			//
			// axes: the format string page and the grid page of axisWizardTabControl (placed in
			// panel47 on Load)
			//
			this.Stack(this.roundRectGroupBox2, this.roundRectTextBox1, this.ultraButton1);
			this.roundRectGroupBox2.Height = 60;
			this.Stack(this.roundRectGroupBox3, this.newLabelControl13, this.checkBox5, this.checkBox6, this.checkBox7, this.checkBox8);
			this.roundRectGroupBox3.Height = 150;
			this.newLabelControl13.Height = 22;
			this.Stack(this.ultraTabPageControl1, this.roundRectGroupBox2, this.roundRectGroupBox3);
			this.gridControl1.Dock = DockStyle.Fill;
			this.gridControl1.MouseClick += new MouseEventHandler(this.gridControl1_MouseClick);
			this.ultraTabPageControl2.Controls.Add(this.gridControl1);
			ultraTab1.TabPage = this.ultraTabPageControl1;
			ultraTab2.TabPage = this.ultraTabPageControl2;
			ultraTab2.Text = "Grid";
			this.axisWizardTabControl.Controls.Add(this.ultraTabSharedControlsPage1);
			this.axisWizardTabControl.Controls.Add(this.ultraTabPageControl1);
			this.axisWizardTabControl.Controls.Add(this.ultraTabPageControl2);
			this.axisWizardTabControl.SharedControlsPage = this.ultraTabSharedControlsPage1;
			this.axisWizardTabControl.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] { ultraTab1, ultraTab2 });
			this.axisWizardTabControl.Dock = DockStyle.Fill;
			this.axisWizardTabControl.SelectedTabChanged += new Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventHandler(this.axisWizardTabControl_SelectedTabChanged);
			this.panel47.Dock = DockStyle.Fill;
			this.panel41.Controls.Add(this.panel47);
			this.Stack(this.panel41, this.listBox4, this.newLabelControl12, this.label5);
			this.listBox4.Height = 120;
			this.newLabelControl12.Height = 44;
			this.label5.Height = 40;
			this.AddStep(this.axes, "axes", this.panel41, this.panel44);
			//
			// data labels
			//
			this.Stack(this.panel60, this.label4, this.checkBox9, this.checkBox10, this.checkBox11, this.checkBox12);
			this.label4.Height = 48;
			this.checkBox10.Visible = this.checkBox11.Visible = this.checkBox12.Visible = false;
			this.AddStep(this.datalabels, "datalabels", this.panel60, this.panel65);
			//
			// legend
			//
			this.Stack(this.panel54, this.label3, this.showLegend, this.newLabelControl14, this.radioButton1, this.radioButton2, this.radioButton3, this.radioButton4);
			this.label3.Height = 48;
			this.newLabelControl14.Height = 48;
			this.AddStep(this.legend, "legend", this.panel54, this.panel59);
			//
			// tabControl1
			//
			this.tabControl1.Dock = DockStyle.Fill;
			this.tabControl1.Controls.AddRange(new Control[] { this.charttype, this.chartdata, this.charttitle, this.colormodel, this.axes, this.datalabels, this.legend });
			this.tabControl1.SelectedIndexChanged += new System.EventHandler(this.tabControl1_SelectedIndexChanged);
			//
			// events
			//
			this.ultraColorPicker1.ColorChanged += new System.EventHandler(this.ultraColorPicker1_ColorChanged);
			this.ultraColorPicker2.ColorChanged += new System.EventHandler(this.ultraColorPicker2_ColorChanged);
			this.checkBox1.CheckedChanged += new System.EventHandler(this.checkBox1_CheckedChanged);
			this.checkBox2.CheckedChanged += new System.EventHandler(this.checkBox2_CheckedChanged);
			this.checkBox4.CheckedChanged += new System.EventHandler(this.checkBox4_CheckedChanged);
			this.checkBox5.CheckedChanged += new System.EventHandler(this.checkBox5_CheckedChanged);
			this.checkBox6.CheckedChanged += new System.EventHandler(this.checkBox6_CheckedChanged);
			this.checkBox7.CheckedChanged += new System.EventHandler(this.checkBox7_CheckedChanged);
			this.checkBox8.CheckedChanged += new System.EventHandler(this.checkBox8_CheckedChanged);
			this.checkBox9.CheckedChanged += new System.EventHandler(this.checkBox9_CheckedChanged);
			this.checkBox10.CheckedChanged += new System.EventHandler(this.checkBox10_CheckedChanged);
			this.checkBox11.CheckedChanged += new System.EventHandler(this.checkBox11_CheckedChanged);
			this.checkBox12.CheckedChanged += new System.EventHandler(this.checkBox12_CheckedChanged);
			this.showLegend.CheckedChanged += new System.EventHandler(this.showLegend_CheckedChanged);
			this.radioButton1.CheckedChanged += new System.EventHandler(this.radioButton1_CheckedChanged);
			this.radioButton2.CheckedChanged += new System.EventHandler(this.radioButton2_CheckedChanged);
			this.radioButton3.CheckedChanged += new System.EventHandler(this.radioButton3_CheckedChanged);
			this.radioButton4.CheckedChanged += new System.EventHandler(this.radioButton4_CheckedChanged);
			this.numericUpDown1.ValueChanged += new System.EventHandler(this.numericUpDown1_ValueChanged);
			this.ultraButton1.Click += new System.EventHandler(this.ultraButton1_Click_1);
			this.cmdUnbindFromDataSource2.Click += new System.EventHandler(this.cmdUnbindFromDataSource2_Click);
			//
			// ChartWizardPane
			//
			this.Controls.Add(this.tabControl1);
			this.Controls.Add(this.newLabelControl1);
			this.Name = "ChartWizardPane";
			this.Size = new Size(880, 600);
			this.Load += new System.EventHandler(this.ChartWizardPane_Load);
			this.ResumeLayout(false);
		}

		/// <summary>Names the tab page and places a step's settings panel and preview host in it.</summary>
		private void AddStep(TabPage page, string name, Panel settings, Panel previewHost)
		{
			page.Name = name;
			settings.Dock = DockStyle.Left;
			settings.Width = 320;
			previewHost.Dock = DockStyle.Fill;
			page.Controls.Add(previewHost);
			page.Controls.Add(settings);
		}

		/// <summary>Docks the controls at the top of the parent, one under the other, in the given order.</summary>
		private void Stack(Control parent, params Control[] controls)
		{
			for (int i = controls.Length - 1; i >= 0; i--)
			{
				controls[i].Dock = DockStyle.Top;
				if (controls[i] is CheckBox || controls[i] is RadioButton || controls[i] is NumericUpDown || controls[i] is TitleWithFont || controls[i] is RoundRectTextBox)
					controls[i].Height = 24;
				parent.Controls.Add(controls[i]);
			}
		}
	}
}
