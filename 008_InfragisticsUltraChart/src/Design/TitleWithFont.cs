/*
 * A text box and a Font button that edit the Text and Font properties of whatever object
 * SelectedObject holds, found by name through TypeDescriptor. Typing writes the text at once, and
 * the font is written only when the dialog closes with OK.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.UltraChart.Resources.Appearance;

namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// Edits one chart title: its text, and its font through a font dialog. The edits go straight
	/// to the title object's Text and Font properties.
	/// </summary>
	[ToolboxItem(false)]
	public class TitleWithFont : UserControl
	{
		private readonly System.Windows.Forms.TextBox textBox = new System.Windows.Forms.TextBox();
		private readonly Button fontButton = new Button();
		private object selectedObject;
		private PaintElement pe;
		/// <summary>
		/// Set while SelectedObject fills the text box, so the TextChanged this raises doesn't
		/// write the same text back to the object.
		/// </summary>
		private bool loading;

		public TitleWithFont()
		{
			fontButton.Text = "Font...";
			fontButton.Dock = DockStyle.Right;
			fontButton.Width = 60;
			textBox.Dock = DockStyle.Fill;
			Controls.Add(textBox);
			// The right-docked button, added last, is laid out first, leaving the filled text box
			// the remaining width.
			Controls.Add(fontButton);
			Height = 24;
			textBox.TextChanged += new EventHandler(textBox_TextChanged);
			fontButton.Click += new EventHandler(fontButton_Click);
		}

		/// <summary>The title being edited.</summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public object SelectedObject
		{
			get { return selectedObject; }
			set
			{
				selectedObject = value;
				loading = true;
				// A missing property or a null Text shows as an empty box.
				textBox.Text = (string)GetValue("Text") ?? "";
				loading = false;
			}
		}

		/// <summary>The colours of the bar behind the title box.</summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public PaintElement PE
		{
			get { return pe; }
			set
			{
				pe = value;
				// A null element leaves the current background colour as it is.
				if (pe != null) BackColor = pe.Fill;
			}
		}

		/// <summary>
		/// GetValue returns null, and SetValue does nothing, when no object is selected or the
		/// object has no property of that name.
		/// </summary>
		private object GetValue(string name)
		{
			if (selectedObject == null) return null;
			PropertyDescriptor p = TypeDescriptor.GetProperties(selectedObject)[name];
			return p == null ? null : p.GetValue(selectedObject);
		}

		private void SetValue(string name, object value)
		{
			if (selectedObject == null) return;
			PropertyDescriptor p = TypeDescriptor.GetProperties(selectedObject)[name];
			if (p != null) p.SetValue(selectedObject, value);
		}

		private void textBox_TextChanged(object sender, EventArgs e)
		{
			if (!loading) SetValue("Text", textBox.Text);
		}

		private void fontButton_Click(object sender, EventArgs e)
		{
			using (FontDialog dlg = new FontDialog())
			{
				// The dialog opens on the title's current font when it has one; Cancel leaves the
				// font unchanged.
				Font f = GetValue("Font") as Font;
				if (f != null) dlg.Font = f;
				if (dlg.ShowDialog(this) == DialogResult.OK)
					SetValue("Font", dlg.Font);
			}
		}
	}
}
