/*
 * Builds a two-column table that pairs a label with each of four numeric boxes for X, Y, Width and
 * Height, then a unit drop-down. Both properties read straight from the controls. Their setters
 * raise the loading flag, so only user edits of a box or the drop-down reach part_ValueChanged and
 * raise ValueChanged.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.UltraChart.Shared.Styles;

namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// Edits a bounds rectangle (X, Y, width, height) and the unit it is measured in; ValueChanged
	/// is raised after each edit the user makes.
	/// </summary>
	[ToolboxItem(false)]
	public class BoundsEditor : UserControl
	{
		/// <summary>
		/// Index order is X, Y, Width, Height, and SelectedBounds reads and writes by these
		/// indexes.
		/// </summary>
		private readonly NumericUpDown[] parts = new NumericUpDown[4];
		private readonly ComboBox measureType = new ComboBox();
		/// <summary>
		/// True only while a setter writes the controls, so those writes do not raise ValueChanged.
		/// </summary>
		private bool loading;

		public BoundsEditor()
		{
			string[] names = { "X", "Y", "Width", "Height" };
			TableLayoutPanel table = new TableLayoutPanel();
			table.Dock = DockStyle.Fill;
			table.ColumnCount = 2;
			for (int i = 0; i < 4; i++)
			{
				parts[i] = new NumericUpDown();
				// NumericUpDown throws when Value is set outside this range, so a bounds value
				// such as a width of 200000 cannot be assigned.
				parts[i].Minimum = -100000;
				parts[i].Maximum = 100000;
				parts[i].ValueChanged += new EventHandler(part_ValueChanged);
				table.Controls.Add(new Label() { Text = names[i], AutoSize = true });
				table.Controls.Add(parts[i]);
			}
			measureType.DropDownStyle = ComboBoxStyle.DropDownList;
			// The items are the enum's names, so BoundsMeasureType turns the selected text back
			// into the value with Enum.Parse.
			measureType.Items.AddRange(Enum.GetNames(typeof(MeasureType)));
			measureType.SelectedIndex = 0;
			measureType.SelectedIndexChanged += new EventHandler(part_ValueChanged);
			table.Controls.Add(new Label() { Text = "Measured in", AutoSize = true });
			table.Controls.Add(measureType);
			Controls.Add(table);
		}

		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Rectangle SelectedBounds
		{
			get { return new Rectangle((int)parts[0].Value, (int)parts[1].Value, (int)parts[2].Value, (int)parts[3].Value); }
			set
			{
				loading = true;
				parts[0].Value = value.X;
				parts[1].Value = value.Y;
				parts[2].Value = value.Width;
				parts[3].Value = value.Height;
				loading = false;
			}
		}

		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public MeasureType BoundsMeasureType
		{
			get { return (MeasureType)Enum.Parse(typeof(MeasureType), (string)measureType.SelectedItem); }
			set
			{
				loading = true;
				// The item is found by string equality with the enum name.
				measureType.SelectedItem = value.ToString();
				loading = false;
			}
		}

		public event EventHandler ValueChanged;

		private void part_ValueChanged(object sender, EventArgs e)
		{
			if (!loading && ValueChanged != null) ValueChanged(this, EventArgs.Empty);
		}
	}
}
