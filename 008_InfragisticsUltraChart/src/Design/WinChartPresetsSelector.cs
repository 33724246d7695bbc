/*
 * Runs a modal dialog that previews chart presets on a chart and restores the chart unless the
 * user confirms. ShowDialog saves the chart's current settings and background image, then fills a
 * combo with an embedded default preset, each named preset file in a per-user presets folder, and
 * a trailing Browse entry. Every selection change loads the chosen preset straight into the chart,
 * and Browse adds a picked file just above itself. Closing the form reloads the saved settings
 * unless the Ok button cleared the flag that requests that rollback.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.IO;
using Microsoft.Win32;


namespace Infragistics.UltraChart.Design
{
	public class WinChartPresetsSelector : System.Windows.Forms.Form
	{
		/// <summary>
		/// Registry key under the current user whose default value names the presets root; when the
		/// key or value is missing or empty, the fallback folder below is used.
		/// </summary>
		const string REGKEY_PRESETS = @"Software\Infragistics\Presets";
		const string DEFAULT_PRESETS_FOLDER = @"C:\Program Files\Common Files\Infragistics\Presets\";

		private Infragistics.Win.UltraWinEditors.UltraComboEditor ultraComboEditor1;
		private Infragistics.Win.Misc.UltraButton ultraButton1;
		private Infragistics.Win.Misc.UltraButton ultraButton2;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.OpenFileDialog openFileDialog1;
		private System.Windows.Forms.ImageList imageList1;
		private System.IO.DirectoryInfo presetsFolder = null;
		private System.IO.DirectoryInfo winPresetsFolder = null;
		private Infragistics.Win.Misc.UltraLabel ultraLabel1;
		private Infragistics.Win.Misc.UltraLabel ultraLabel2;
		private Infragistics.Win.Misc.UltraLabel ultraLabel3;
		private System.Drawing.Image _OriginalBackgroundImage;

		private Infragistics.Win.UltraWinChart.UltraChart chart; 

		// cancel Preset Selection processing directive when this dialog is closed
		private object _Component = null;
		/// <summary>
		/// Holds the chart's settings from when the dialog opened; ShowDialog writes it and the
		/// Closing handler reads it back.
		/// </summary>
		private System.IO.StringWriter origChart = new System.IO.StringWriter();
		/// <summary>
		/// Index restored when Browse is cancelled; it starts at 0, the embedded default item.
		/// </summary>
		private int lastSelectedIndex = 0;
		/// <summary>
		/// Stays true unless Ok is clicked, so Cancel and closing from the title bar both roll the
		/// chart back.
		/// </summary>
		private bool cancelPresetSelection = true;

		#region public WinChartPresetsSelector()
		public WinChartPresetsSelector()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}
		#endregion
		
		#region protected override void Dispose( bool disposing )
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		#endregion 

		#region private void InitializeComponent()
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(WinChartPresetsSelector));
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			this.ultraComboEditor1 = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.imageList1 = new System.Windows.Forms.ImageList(this.components);
			this.ultraButton1 = new Infragistics.Win.Misc.UltraButton();
			this.ultraButton2 = new Infragistics.Win.Misc.UltraButton();
			this.openFileDialog1 = new System.Windows.Forms.OpenFileDialog();
			this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
			this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
			this.ultraLabel3 = new Infragistics.Win.Misc.UltraLabel();
			((System.ComponentModel.ISupportInitialize)(this.ultraComboEditor1)).BeginInit();
			this.SuspendLayout();
			// 
			// ultraComboEditor1
			// 
			this.ultraComboEditor1.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
			this.ultraComboEditor1.ImageList = this.imageList1;
			this.ultraComboEditor1.Location = new System.Drawing.Point(54, 42);
			this.ultraComboEditor1.Name = "ultraComboEditor1";
			this.ultraComboEditor1.NullText = "Please Select A Preset";
			this.ultraComboEditor1.Size = new System.Drawing.Size(170, 21);
			this.ultraComboEditor1.TabIndex = 0;
			this.ultraComboEditor1.BeforeEnterEditMode += new System.ComponentModel.CancelEventHandler(this.ultraComboEditor1_BeforeEnterEditMode);
			// 
			// imageList1
			// 
			this.imageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit;
			this.imageList1.ImageSize = new System.Drawing.Size(16, 16);
			this.imageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList1.ImageStream")));
			this.imageList1.TransparentColor = System.Drawing.Color.Transparent;
			// 
			// ultraButton1
			// 
			this.ultraButton1.Location = new System.Drawing.Point(40, 74);
			this.ultraButton1.Name = "ultraButton1";
			this.ultraButton1.TabIndex = 1;
			this.ultraButton1.Text = "Ok";
			this.ultraButton1.Click += new System.EventHandler(this.ultraButton1_Click);
			// 
			// ultraButton2
			// 
			this.ultraButton2.Location = new System.Drawing.Point(156, 76);
			this.ultraButton2.Name = "ultraButton2";
			this.ultraButton2.TabIndex = 2;
			this.ultraButton2.Text = "Cancel";
			this.ultraButton2.Click += new System.EventHandler(this.ultraButton2_Click);
			// 
			// openFileDialog1
			// 
			this.openFileDialog1.DefaultExt = "xml";
			// 
			// ultraLabel1
			// 
			appearance1.Image = 2;
			appearance1.TextVAlign = Infragistics.Win.VAlign.Middle;
			this.ultraLabel1.Appearance = appearance1;
			this.ultraLabel1.ImageList = this.imageList1;
			this.ultraLabel1.Location = new System.Drawing.Point(208, 8);
			this.ultraLabel1.Name = "ultraLabel1";
			this.ultraLabel1.Size = new System.Drawing.Size(60, 23);
			this.ultraLabel1.TabIndex = 3;
			this.ultraLabel1.Text = "Both";
			// 
			// ultraLabel2
			// 
			appearance2.Image = 0;
			appearance2.TextVAlign = Infragistics.Win.VAlign.Middle;
			this.ultraLabel2.Appearance = appearance2;
			this.ultraLabel2.ImageList = this.imageList1;
			this.ultraLabel2.Location = new System.Drawing.Point(14, 8);
			this.ultraLabel2.Name = "ultraLabel2";
			this.ultraLabel2.Size = new System.Drawing.Size(52, 24);
			this.ultraLabel2.TabIndex = 4;
			this.ultraLabel2.Text = "Look";
			// 
			// ultraLabel3
			// 
			appearance3.Image = 1;
			appearance3.TextVAlign = Infragistics.Win.VAlign.Middle;
			this.ultraLabel3.Appearance = appearance3;
			this.ultraLabel3.ImageList = this.imageList1;
			this.ultraLabel3.Location = new System.Drawing.Point(100, 8);
			this.ultraLabel3.Name = "ultraLabel3";
			this.ultraLabel3.Size = new System.Drawing.Size(72, 23);
			this.ultraLabel3.TabIndex = 5;
			this.ultraLabel3.Text = "Behavior";
			// 
			// WinChartPresetsSelector
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(274, 108);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
                                                                 this.ultraLabel3,
                                                                 this.ultraLabel2,
                                                                 this.ultraLabel1,
                                                                 this.ultraButton2,
                                                                 this.ultraButton1,
                                                                 this.ultraComboEditor1});
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
			this.Name = "WinChartPresetsSelector";
			this.Text = "Load Preset";
			this.Closing += new System.ComponentModel.CancelEventHandler(this.WinChartPresetsSelector_Closing);
			((System.ComponentModel.ISupportInitialize)(this.ultraComboEditor1)).EndInit();
			this.ResumeLayout(false);

		}
		#endregion

		#region public object Component
		public object Component
		{
			get
			{
				return _Component;
			}
			set
			{
				_Component = value;
			}
		}
		#endregion

		#region private Image OriginalBackgroundImage
		private Image OriginalBackgroundImage
		{
			get
			{
				return _OriginalBackgroundImage;
			}
			set
			{
				_OriginalBackgroundImage = value;
			}
		}
		#endregion

		#region public void ShowDialog(IComponent component)
		/// <summary>
		/// The component must be a chart control, or the cast throws.
		/// </summary>
		public void ShowDialog(System.ComponentModel.IComponent component)
		{
			this._Component = component;

			this.chart = (Infragistics.Win.UltraWinChart.UltraChart)component;

			// Saves the current chart settings into origChart under the name original before any
			// preset is applied.
			chart.SavePreset( origChart, "original" , "", unchecked((Infragistics.Win.UltraWinChart.WinChartHelper.PresetType)(-1)));

			this.OriginalBackgroundImage = this.chart.BackgroundImage;
		
			// have this check the assembly for predefined preset resources:
			Stream stmRes = this.GetType().Assembly.GetManifestResourceStream("Infragistics.UltraChart.Design.DefaultPresets.UltraChartDefaultPreset.xml");
			// The item's value is the resource stream itself, reused on each selection. Image
			// index 2 matches the Both label, 1 matches Behavior and 0 matches Look.
			Infragistics.Win.ValueListItem item = ultraComboEditor1.Items.Add(stmRes, "Default");
			item.Appearance.Image = 2;
			ultraComboEditor1.Text = "Please Select A Preset";

			// Without a presets folder, only the default and Browse entries are listed.
			FileInfo[] winPresets = WinPresetsFolder != null ? WinPresetsFolder.GetFiles() : new FileInfo[0];
			foreach(FileInfo fi in winPresets)
			{
				System.Web.UI.Pair presetInfo = GetPresetInfoFromFileInfo( fi);
				if (presetInfo != null)
				{
					string presetName = (string)presetInfo.First;
					// Files with no readable header comment, or with an empty preset name, are
					// left out.
					if (presetName.Length > 0)
					{
						Infragistics.Win.ValueListItem li = ultraComboEditor1.Items.Add(fi, presetName);
						li.Appearance.Image = (int)presetInfo.Second;
					}
				}
			}

			// The Browse entry carries an empty string, which is neither a file nor a stream, so
			// Preset_Selected sends it to the file-dialog branch.
			this.ultraComboEditor1.Items.Add("", "(Browse...)");
			
			// The handler is subscribed only after the list is filled, so adding items does not
			// load presets.
			ultraComboEditor1.ValueChanged += new EventHandler(this.Preset_Selected);

			// Blocks until the form closes.
			this.ShowDialog();

		}
		#endregion

		#region private void Preset_Selected(object sender, EventArgs e)
		private void Preset_Selected(object sender, System.EventArgs e)
		{
			// Text typed into the box selects no item, so there is nothing to load.
			if (ultraComboEditor1.SelectedItem == null)
				return;
			// Each selection loads straight into the chart, so the preview is live.
			if (ultraComboEditor1.SelectedItem.DataValue is System.IO.FileInfo)
			{
                string sPresetFilePath = ((System.IO.FileInfo)ultraComboEditor1.SelectedItem.DataValue).FullName;

				chart.LoadPreset(
					sPresetFilePath,
					true);
			}
            else if (ultraComboEditor1.SelectedItem.DataValue is System.IO.Stream)
            {
                // Load the Chart Preset from an embeded resource Stream.
                System.IO.Stream oResStream = (System.IO.Stream)ultraComboEditor1.SelectedItem.DataValue;
                // The one stream serves each pick of the item, so it is read from its start.
                oResStream.Position = 0;
                chart.LoadPreset(
                    oResStream,
                    true);
            }
            else
			{
				if (WinPresetsFolder != null)
					openFileDialog1.InitialDirectory = WinPresetsFolder.FullName;

				// A picked file is inserted just before Browse and selected, which raises
				// ValueChanged again and loads it through the FileInfo branch. A file with no
				// readable header is not added, and the selection stays on Browse.
				DialogResult result = openFileDialog1.ShowDialog();
				if (result != DialogResult.Cancel)
				{
					System.IO.FileInfo presetFile = new System.IO.FileInfo(openFileDialog1.FileName);
					System.Web.UI.Pair presetInfo = GetPresetInfoFromFileInfo( presetFile);
					if (presetInfo != null)
					{
						Infragistics.Win.ValueListItem li = ultraComboEditor1.Items.Insert(ultraComboEditor1.Items.Count - 1, presetFile, (string)presetInfo.First);
						li.Appearance.Image = (int)presetInfo.Second;
						ultraComboEditor1.SelectedItem = li;
					}
				}
				else
				{
					// Cancelling returns the combo to the previous item, which raises ValueChanged
					// and reloads that preset.
					ultraComboEditor1.SelectedIndex = lastSelectedIndex;
				}
			}

			// Runs after any nested call the selection change triggered, so it records whichever
			// item ends up selected.
			lastSelectedIndex = ultraComboEditor1.SelectedIndex;
		}
		#endregion

		#region private Pair GetPresetInfoFromFileInfo(FileInfo fi)
		/// <summary>
		/// Reads the file as an XML element fragment and finds its first top-level comment, whose
		/// text must itself be an XML element with PresetName and PresetDescription attributes.
		/// Returns the name and an image index, or null when there is no such comment or any step
		/// throws, because every exception is swallowed.
		/// </summary>
		private System.Web.UI.Pair GetPresetInfoFromFileInfo(FileInfo fi)
		{
			try
			{
				using (System.IO.FileStream fStr = fi.OpenRead())
				{
			
				System.Xml.NameTable xn = new System.Xml.NameTable();
				// The manager is filled from the component's type and each base type: every tag
				// prefix declared on their assemblies is mapped to an empty namespace, so prefixed
				// elements in the file parse without their own declarations.
				System.Xml.XmlNamespaceManager ns = new System.Xml.XmlNamespaceManager(xn);

				// Add all the known tag named space prefixes to the xml parser context as they may be useful
				// when dealing with types from other viz systems.
				for (System.Type pt = _Component.GetType(); pt != null && pt != typeof(object); pt = pt.BaseType)
				{
					System.Reflection.Assembly a = pt.Assembly;

					if (a == null) continue;
                    System.Attribute[] tpas = null;
                    tpas = a.GetCustomAttributes(typeof(System.Web.UI.TagPrefixAttribute), true) as System.Attribute[];

                    System.Web.UI.TagPrefixAttribute ta = null;
					string[] tps = null;

					if (tpas != null && tpas.Length > 0)
					{
						tps = new string[tpas.Length];


						for (int i = 0; i < tpas.Length; i++)
						{
							ta = tpas[i] as System.Web.UI.TagPrefixAttribute;
							tps[i] = ta.TagPrefix;
						}
					}

					// If we have some prefixes then add them as wildcard mappings so that we can handle unknown user-defined types
					// since this is all were going to care about anyway.
					if (tps != null)
					{
						foreach (string tp in tps)
							ns.AddNamespace(tp, "");
					}
				}

				// Set up a parser context based on the name space manager.
				System.Xml.XmlParserContext xpc =
					new System.Xml.XmlParserContext(
					null,
					ns,
					null,
					System.Xml.XmlSpace.None);



				System.Xml.XmlTextReader textReader = new System.Xml.XmlTextReader(fStr, System.Xml.XmlNodeType.Element, xpc);
				textReader.XmlResolver = null;

				System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
				doc.Load(textReader);

				System.Xml.XmlNode presetInfo = doc.FirstChild;
				// Stops at the first comment node, or at the last sibling when there is no
				// comment.
				for (; (presetInfo != null && presetInfo.NodeType != System.Xml.XmlNodeType.Comment && presetInfo.NextSibling != null); presetInfo = presetInfo.NextSibling)
				{
				}
        
				if (presetInfo != null && presetInfo.NodeType == System.Xml.XmlNodeType.Comment)
				{
					System.Web.UI.Pair presetInfoPair = new System.Web.UI.Pair();
                    System.Xml.XmlTextReader presetInfoTextReader = new System.Xml.XmlTextReader(presetInfo.InnerText.Trim(), System.Xml.XmlNodeType.Element, null);
                    presetInfoTextReader.XmlResolver = null;
					System.Xml.XmlDocument presetInfoDoc = new System.Xml.XmlDocument();

					presetInfoDoc.Load(presetInfoTextReader);

					System.Xml.XmlNode presetElement = presetInfoDoc.DocumentElement;

					presetInfoPair.First = presetElement.Attributes["PresetName"].Value;

					string desc = presetElement.Attributes["PresetDescription"].Value.ToLower();
					// The lowercased description picks the icon: containing both words, as in
					// "Look and Behavior", gives 2, only "behavior" gives 1, and anything else
					// gives 0.
					if (desc.IndexOf("behavior") != -1 && desc.IndexOf("look") != -1)
					{
						presetInfoPair.Second = 2;
					}
					else if (desc.IndexOf("behavior") != -1)
					{
						presetInfoPair.Second = 1;
					}
					else
					{
						presetInfoPair.Second = 0;
					}

					return presetInfoPair;
				}
				}
			}
			catch{}
			
			return null;
		}
        #endregion

		#region private void ultraButton1_Click(object sender, System.EventArgs e)
		private void ultraButton1_Click(object sender, System.EventArgs e)
		{
			// Cleared before closing so the Closing handler keeps the applied preset.
			this.cancelPresetSelection = false;
			this.Close();
		}
		#endregion

		#region private void ultraButton2_Click(object sender, System.EventArgs e)
		private void ultraButton2_Click(object sender, System.EventArgs e)
		{
			this.Close();
		}
		#endregion

		#region private void WinChartPresetsSelector_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		private void WinChartPresetsSelector_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// we wont cancel ChartPresetSelection processing when the call to Close 
			// comes from the ultraButton1_Click() handler 
			if (this.cancelPresetSelection) 
			{
				// Reloads the saved settings from the start of the stored text, then puts back the
				// background image.
				System.IO.StringReader sr = new System.IO.StringReader(this.origChart.GetStringBuilder().ToString());

				chart.LoadPreset(sr, true);
				this.chart.BackgroundImage = OriginalBackgroundImage;
			}
		}

		#endregion

		/// <summary>
		/// Resolved once and cached, creating the Standard subfolder under Win\UltraChart if it is
		/// missing; while there is no presets root it returns null and tries again on the next
		/// read.
		/// </summary>
		private System.IO.DirectoryInfo WinPresetsFolder
		{
			get
			{
				if (winPresetsFolder == null)
				{
					if (PresetsFolder == null)
						return null;

                    string sPresetFolderName = PresetsFolder.FullName + @"\Win\UltraChart\Standard";
					if (!System.IO.Directory.Exists(sPresetFolderName))
					{
						System.IO.Directory.CreateDirectory(sPresetFolderName);
					}

                    winPresetsFolder = new System.IO.DirectoryInfo(sPresetFolderName);
				}

				return winPresetsFolder;
			}
		}

		
		/// <summary>
		/// Reads the registry afresh on each access. A path that does not exist leaves the field
		/// unchanged, so the last existing folder found, or null, is returned.
		/// </summary>
		internal DirectoryInfo PresetsFolder
		{
			get
			{
				RegistryKey subKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(WinChartPresetsSelector.REGKEY_PRESETS);
				string sPresetsFolderPath = "";

				if (subKey != null)
				{
					sPresetsFolderPath = (string)subKey.GetValue("", "");
				}

				if (sPresetsFolderPath.Length == 0)
				{
					sPresetsFolderPath = WinChartPresetsSelector.DEFAULT_PRESETS_FOLDER;
				}

				if (System.IO.Directory.Exists(sPresetsFolderPath))
				{
					presetsFolder = new System.IO.DirectoryInfo(sPresetsFolderPath);
				}

				return presetsFolder;
			}
		}

		
		private void ultraComboEditor1_BeforeEnterEditMode(object sender, CancelEventArgs e)
		{
		
		}
	}
}
