using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// The chart wizard's window: the ChartWizardPane with Back, Next, Finish and Cancel. Finish
	/// writes the pane's settings to the chart (ChartWizardPane.ApplySettings).
	/// </summary>
	public class ChartWizard : Form
	{
		private static DesignerSettings settings;

		private readonly ChartWizardPane pane;
		private CompositeChartWizardPane composite;
		private readonly Panel buttonPanel = new Panel();
		private readonly Button backButton = new Button();
		private readonly Button nextButton = new Button();
		private readonly Button finishButton = new Button();
		private readonly Button cancelButton = new Button();
		private readonly Button preferencesButton = new Button();

		/// <summary>The wizard's preferences, shared by every wizard (loaded on first use).</summary>
		public static DesignerSettings Settings
		{
			get { return settings; }
			set { settings = value; }
		}

		public static ChartWizard Create()
		{
			return new ChartWizard();
		}

		private ChartWizard()
		{
			pane = new ChartWizardPane();
			pane.WizardForm = this;
			pane.Dock = DockStyle.Fill;

			backButton.Text = "< Back";
			nextButton.Text = "Next >";
			finishButton.Text = "Finish";
			cancelButton.Text = SR.GetString("SR_Cancel");
			preferencesButton.Text = SR.GetString("SR_Preferences");
			finishButton.DialogResult = DialogResult.OK;
			cancelButton.DialogResult = DialogResult.Cancel;
			foreach (Button b in new Button[] { cancelButton, finishButton, nextButton, backButton })
			{
				b.Dock = DockStyle.Right;
				b.Width = 80;
				buttonPanel.Controls.Add(b);
			}
			preferencesButton.Dock = DockStyle.Left;
			preferencesButton.Width = 100;
			buttonPanel.Controls.Add(preferencesButton);
			buttonPanel.Dock = DockStyle.Bottom;
			buttonPanel.Height = 30;
			buttonPanel.Padding = new Padding(4);

			Controls.Add(pane);
			Controls.Add(buttonPanel);
			AcceptButton = finishButton;
			CancelButton = cancelButton;
			ClientSize = new Size(900, 640);
			StartPosition = FormStartPosition.CenterParent;
			ShowInTaskbar = false;
			MinimizeBox = false;

			backButton.Click += new EventHandler(backButton_Click);
			nextButton.Click += new EventHandler(nextButton_Click);
			preferencesButton.Click += new EventHandler(preferencesButton_Click);
		}

		/// <summary>The pane the wizard hosts.</summary>
		public ChartWizardPane Pane
		{
			get { return pane; }
		}

		/// <summary>
		/// Edits the component in the wizard; on Finish the settings are written to it. Returns
		/// the dialog's result.
		/// </summary>
		public DialogResult ShowDialog(IComponent component)
		{
			if (settings == null) settings = DesignerSettings.Load("ChartDesignerSettings");
			pane.Component = component;
			pane.SelectedTab = 0;
			// A composite chart has no place in the pane's chart types: its areas, axes, series, layers and
			// legends are edited on the pane's preview chart in the composite wizard, which takes the preview.
			if (pane.ultraChart1.ChartType == Infragistics.UltraChart.Shared.Styles.ChartType.CompositeChart)
			{
				composite = new CompositeChartWizardPane();
				composite.Dock = DockStyle.Fill;
				Controls.Add(composite);
				composite.BringToFront();
				pane.Visible = false;
				composite.SetComponent(pane.ultraChart1);
				composite.SelectedTabChanged += delegate { UpdateStatus(); };
			}
			UpdateStatus();
			DialogResult result = ShowDialog();
			if (composite != null)
				pane.GiveChart(pane.ultraChart1);
			if (result == DialogResult.OK)
				pane.ApplySettings();
			return result;
		}

		/// <summary>Shows the current step in the title and enables Back and Next for it.</summary>
		public void UpdateStatus()
		{
			int count = composite != null ? composite.ultraTabControl1.Tabs.Count : pane.TabCount;
			int index = composite != null ? composite.ultraTabControl1.SelectedTab.Index : pane.SelectedTab;
			Text = "Chart Wizard - " + (composite != null ? composite.ultraTabControl1.SelectedTab.Text : pane.SelectedTabTitle);
			backButton.Enabled = index > 0;
			nextButton.Enabled = index < count - 1;
		}

		private void backButton_Click(object sender, EventArgs e)
		{
			if (composite != null) composite.MovePrevious();
			else if (pane.SelectedTab > 0) pane.SelectedTab--;
			UpdateStatus();
		}

		private void nextButton_Click(object sender, EventArgs e)
		{
			if (composite != null) composite.MoveNext();
			else if (pane.SelectedTab < pane.TabCount - 1) pane.SelectedTab++;
			UpdateStatus();
		}

		private void preferencesButton_Click(object sender, EventArgs e)
		{
			using (ChartWizardPreferencesForm form = new ChartWizardPreferencesForm())
				form.ShowDialog(this);
		}
	}
}
