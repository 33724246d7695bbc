namespace Infragistics.Win.SupportDialogs.FormattedTextEditor
{
	/// <summary>
	/// The alignment of a paragraph tag inserted on the raw text tab.
	/// </summary>
	internal enum ParagraphTagType
	{
		Left,
		Center,
		Right,
		Justify
	}
}
