/*
 * Wraps a ListBox in a RoundRectGroupBox so that a borderless list gets a rounded border drawn by
 * the scene graph control. InitializeComponent loads most layout values from the class's
 * resources, and then the constructor styles the frame. The region at the end forwards the list
 * box's items, selection and SelectedIndexChanged event, so callers can use the control like a
 * ListBox.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// Summary description for RoundBorderListBox.
	/// </summary>
	[ToolboxItem( false )]
	public class RoundBorderListBox : UserControl
	{
		/// <summary>
		/// RoundRectGroupBox
		/// </summary>
		private RoundRectGroupBox roundRectGroupBox1;
		private System.Windows.Forms.ListBox listBox1;		

		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;
		public RoundBorderListBox()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
			// Has to run after InitializeComponent, which creates both controls; filling the frame
			// with the list's own background color makes the space around the borderless list
			// match it.
			this.roundRectGroupBox1.PE.Fill = this.listBox1.BackColor;
			this.roundRectGroupBox1.PE.StrokeWidth = 2;						
		}

		public System.Windows.Forms.ListBox L
		{
			get
			{
				return listBox1;
			}
			set
			{
				listBox1 = value;
			}
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(RoundBorderListBox));
			this.roundRectGroupBox1 = new Infragistics.UltraChart.Design.RoundRectGroupBox();
			this.listBox1 = new System.Windows.Forms.ListBox();
			
			this.roundRectGroupBox1.SuspendLayout();
			this.SuspendLayout();
			// 
			// roundRectGroupBox1
			// 
			this.roundRectGroupBox1.AccessibleDescription = ((string)(resources.GetObject("roundRectGroupBox1.AccessibleDescription")));
			this.roundRectGroupBox1.AccessibleName = ((string)(resources.GetObject("roundRectGroupBox1.AccessibleName")));
			this.roundRectGroupBox1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("roundRectGroupBox1.Anchor")));
			this.roundRectGroupBox1.AutoScroll = ((bool)(resources.GetObject("roundRectGroupBox1.AutoScroll")));
			this.roundRectGroupBox1.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("roundRectGroupBox1.AutoScrollMargin")));
			this.roundRectGroupBox1.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("roundRectGroupBox1.AutoScrollMinSize")));
			this.roundRectGroupBox1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("roundRectGroupBox1.BackgroundImage")));
			this.roundRectGroupBox1.Controls.AddRange(new System.Windows.Forms.Control[] {this.listBox1});
			this.roundRectGroupBox1.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("roundRectGroupBox1.Dock")));
			this.roundRectGroupBox1.Enabled = ((bool)(resources.GetObject("roundRectGroupBox1.Enabled")));
			this.roundRectGroupBox1.Font = ((System.Drawing.Font)(resources.GetObject("roundRectGroupBox1.Font")));
			this.roundRectGroupBox1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("roundRectGroupBox1.ImeMode")));
			this.roundRectGroupBox1.Location = ((System.Drawing.Point)(resources.GetObject("roundRectGroupBox1.Location")));
			this.roundRectGroupBox1.Name = "roundRectGroupBox1";
			this.roundRectGroupBox1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("roundRectGroupBox1.RightToLeft")));
			this.roundRectGroupBox1.Roundness = 5;
			this.roundRectGroupBox1.Size = ((System.Drawing.Size)(resources.GetObject("roundRectGroupBox1.Size")));
			this.roundRectGroupBox1.TabIndex = ((int)(resources.GetObject("roundRectGroupBox1.TabIndex")));
			this.roundRectGroupBox1.Text = resources.GetString("roundRectGroupBox1.Text");
			this.roundRectGroupBox1.TitleText = "";
			this.roundRectGroupBox1.UserLayerIndex = null;
			this.roundRectGroupBox1.Visible = ((bool)(resources.GetObject("roundRectGroupBox1.Visible")));
			// 
			// listBox1
			// 
			this.listBox1.AccessibleDescription = ((string)(resources.GetObject("listBox1.AccessibleDescription")));
			this.listBox1.AccessibleName = ((string)(resources.GetObject("listBox1.AccessibleName")));
			this.listBox1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("listBox1.Anchor")));
			this.listBox1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("listBox1.BackgroundImage")));
			this.listBox1.BorderStyle = System.Windows.Forms.BorderStyle.None;
			this.listBox1.ColumnWidth = ((int)(resources.GetObject("listBox1.ColumnWidth")));
			this.listBox1.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("listBox1.Dock")));
			this.listBox1.Enabled = ((bool)(resources.GetObject("listBox1.Enabled")));
			this.listBox1.Font = ((System.Drawing.Font)(resources.GetObject("listBox1.Font")));
			this.listBox1.HorizontalExtent = ((int)(resources.GetObject("listBox1.HorizontalExtent")));
			this.listBox1.HorizontalScrollbar = ((bool)(resources.GetObject("listBox1.HorizontalScrollbar")));
			this.listBox1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("listBox1.ImeMode")));
			this.listBox1.IntegralHeight = ((bool)(resources.GetObject("listBox1.IntegralHeight")));
			this.listBox1.ItemHeight = ((int)(resources.GetObject("listBox1.ItemHeight")));
			this.listBox1.Location = ((System.Drawing.Point)(resources.GetObject("listBox1.Location")));
			this.listBox1.Name = "listBox1";
			this.listBox1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("listBox1.RightToLeft")));
			this.listBox1.ScrollAlwaysVisible = ((bool)(resources.GetObject("listBox1.ScrollAlwaysVisible")));
			this.listBox1.Size = ((System.Drawing.Size)(resources.GetObject("listBox1.Size")));
			this.listBox1.TabIndex = ((int)(resources.GetObject("listBox1.TabIndex")));
			this.listBox1.Visible = ((bool)(resources.GetObject("listBox1.Visible")));
			this.listBox1.SelectedIndexChanged += new System.EventHandler(this.listBox1_SelectedIndexChanged);
			// 
			// RoundBorderListBox
			// 
			this.AccessibleDescription = ((string)(resources.GetObject("$this.AccessibleDescription")));
			this.AccessibleName = ((string)(resources.GetObject("$this.AccessibleName")));
			this.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("$this.Anchor")));
			this.AutoScroll = ((bool)(resources.GetObject("$this.AutoScroll")));
			this.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMargin")));
			this.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMinSize")));
			this.BackColor = System.Drawing.SystemColors.Window;
			this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
			this.Controls.AddRange(new System.Windows.Forms.Control[] {this.roundRectGroupBox1});
			this.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("$this.Dock")));
			this.Enabled = ((bool)(resources.GetObject("$this.Enabled")));
			this.Font = ((System.Drawing.Font)(resources.GetObject("$this.Font")));
			this.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("$this.ImeMode")));
			this.Location = ((System.Drawing.Point)(resources.GetObject("$this.Location")));
			this.Name = "RoundBorderListBox";
			this.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("$this.RightToLeft")));
			this.Size = ((System.Drawing.Size)(resources.GetObject("$this.Size")));
			this.TabIndex = ((int)(resources.GetObject("$this.TabIndex")));
			this.Visible = ((bool)(resources.GetObject("$this.Visible")));
			this.roundRectGroupBox1.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		#region ListBox composition methods

		public event System.EventHandler SelectedIndexChanged;
		private void listBox1_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// Null when nothing has subscribed; the event is raised with the inner list box as
			// sender, not this control.
			if(SelectedIndexChanged != null)
				SelectedIndexChanged(sender,e);
		}		

		public ListBox.ObjectCollection Items
		{			
			get 
			{
				return this.listBox1.Items;
			}			
		}
		public int SelectedIndex
		{			
			get 
			{
				return this.listBox1.SelectedIndex;
			}
			set 
			{
				this.listBox1.SelectedIndex = value;
			}
		}
		public object SelectedItem
		{			
			get 
			{
				return this.listBox1.SelectedItem;
			}
			set 
			{
				this.listBox1.SelectedItem = value;
			}
		}
		public SelectionMode SelectionMode
		{			
			get 
			{
				return this.listBox1.SelectionMode;
			}
			set 
			{
				this.listBox1.SelectionMode = value;
			}
		}

		#endregion		
	}
}
