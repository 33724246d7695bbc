using System;
using System.Drawing;
using System.IO;
using Infragistics.Win.FormattedLinkLabel;

namespace Infragistics.Win.Design
{
	/// <summary>
	/// Helpers shared by the support dialogs.
	/// </summary>
	internal class DesignerUtilities
	{
		private DesignerUtilities()
		{
		}

		/// <summary>
		/// Gives a group header the Office 2003 look (a light to dark blue vertical gradient).
		/// </summary>
		internal static void ApplyOffice2003Gradient(Appearance appearance)
		{
			if (appearance == null)
				return;

			appearance.BackColor = Color.FromArgb(227, 239, 255);
			appearance.BackColor2 = Color.FromArgb(135, 173, 228);
			appearance.BackGradientStyle = GradientStyle.Vertical;
			appearance.ForeColor = Color.Black;
		}

		/// <summary>
		/// Makes a preview label show formatted text the way the source editor does.
		/// </summary>
		internal static void InitializePreviewLabel(UltraFormattedLinkLabel label, FormattedLinkEditor linkEditor)
		{
			if (label == null || linkEditor == null)
				return;

			label.TreatValueAs = linkEditor.TreatValueAs;
			label.BaseURL = linkEditor.BaseURL;
			label.UnderlineLinks = linkEditor.UnderlineLinks;
		}

		/// <summary>
		/// Loads an image embedded in this assembly; the name is relative to the assembly's root namespace.
		/// </summary>
		internal static Image GetImageFromResourse(string name)
		{
			Stream stream = typeof(DesignerUtilities).Assembly.GetManifestResourceStream("Infragistics.Win.SupportDialogs." + name);
			if (stream == null)
				return null;

			using (stream)
			using (Image image = Image.FromStream(stream))
				return new Bitmap(image);
		}
	}
}
