namespace Infragistics.Win.AppStyling.Runtime
{
	/// <summary>
	/// Indicates the appropriate image for an enum value.
	/// </summary>
	internal enum EnumImage
	{
		/// <summary>
		/// Indicates that image to use for Alpha.Opaque.
		/// </summary>
		AlphaOpaque,

		/// <summary>
		/// Indicates that image to use for Alpha.UseAlphaLevel.
		/// </summary>
		AlphaUseAlphaLevel,

		/// <summary>
		/// Indicates that image to use for an arrow.
		/// </summary>
		Arrow,

		/// <summary>
		/// Indicates that image to use for FontBoldSetting.Default.
		/// </summary>
		BoldDefault,

		/// <summary>
		/// Indicates that image to use for FontBoldSetting.False.
		/// </summary>
		BoldFalse,

		/// <summary>
		/// Indicates that image to use for FontBoldSetting.True.
		/// </summary>
		BoldTrue,

		/// <summary>
		/// Indicates that image to use when the color is Color.Empty.
		/// </summary>
		ColorDefault,

		/// <summary>
		/// Indicates that image to use when the color is Color.Transparent.
		/// </summary>
		ColorTransparent,

		/// <summary>
		/// Indicates that image to use for a custom color.
		/// </summary>
		ColorCustom,

		/// <summary>
		/// Indicates that image to use for editing margins.
		/// </summary>
		EditMargins,

		/// <summary>
		/// Indicates that image to use for HAlign.Center.
		/// </summary>
		HAlignCenter,

		/// <summary>
		/// Indicates that image to use for HAlign.Default.
		/// </summary>
		HAlignDefault,

		/// <summary>
		/// Indicates that image to use for HAlign.Left.
		/// </summary>
		HAlignLeft,

		/// <summary>
		/// Indicates that image to use for HAlign.Right.
		/// </summary>
		HAlignRight,

		/// <summary>
		/// Indicates that image to use for ImageBackgroundStyle.Default.
		/// </summary>
		ImageBackgroundDefault,

		/// <summary>
		/// Indicates that image to use for ImageBackgroundStyle.Centered.
		/// </summary>
		ImageBackgroundCenter,

		/// <summary>
		/// Indicates that image to use for ImageBackgroundStyle.Stretched.
		/// </summary>
		ImageBackgroundStretched,

		/// <summary>
		/// Indicates that image to use for ImageBackgroundStyle.Tiled.
		/// </summary>
		ImageBackgroundTiled,

		/// <summary>
		/// Indicates that image to use for a background image origin of the container.
		/// </summary>
		ImageBackgroundOriginContainer,

		/// <summary>
		/// Indicates that image to use for a background image origin of the control.
		/// </summary>
		ImageBackgroundOriginControl,

		/// <summary>
		/// Indicates that image to use for a background image origin of the form.
		/// </summary>
		ImageBackgroundOriginForm,

		/// <summary>
		/// Indicates that image to use for a background image origin of the element itself.
		/// </summary>
		ImageBackgroundOriginSelf,

		/// <summary>
		/// Indicates that image to use for FontItalicSetting.Default.
		/// </summary>
		ItalicDefault,

		/// <summary>
		/// Indicates that image to use for FontItalicSetting.False.
		/// </summary>
		ItalicFalse,

		/// <summary>
		/// Indicates that image to use for FontItalicSetting.True.
		/// </summary>
		ItalicTrue,

		/// <summary>
		/// Indicates that image to use for FontStrikeoutSetting.Default.
		/// </summary>
		StrikeoutDefault,

		/// <summary>
		/// Indicates that image to use for FontStrikeoutSetting.False.
		/// </summary>
		StrikeoutFalse,

		/// <summary>
		/// Indicates that image to use for FontStrikeoutSetting.True.
		/// </summary>
		StrikeoutTrue,

		/// <summary>
		/// Indicates that image to use for FontUnderlineSetting.Default.
		/// </summary>
		UnderlineDefault,

		/// <summary>
		/// Indicates that image to use for FontUnderlineSetting.False.
		/// </summary>
		UnderlineFalse,

		/// <summary>
		/// Indicates that image to use for FontUnderlineSetting.True.
		/// </summary>
		UnderlineTrue,

		/// <summary>
		/// Indicates that image to use for VAlign.Bottom.
		/// </summary>
		VAlignBottom,

		/// <summary>
		/// Indicates that image to use for VAlign.Default.
		/// </summary>
		VAlignDefault,

		/// <summary>
		/// Indicates that image to use for VAlign.Middle.
		/// </summary>
		VAlignMiddle,

		/// <summary>
		/// Indicates that image to use for VAlign.Top.
		/// </summary>
		VAlignTop,

		/// <summary>
		/// Indicates that image to use for an image.
		/// </summary>
		Image,

		/// <summary>
		/// Indicates that image to use for no image.
		/// </summary>
		NoImage,

		/// <summary>
		/// Indicates that image to use for the paint bucket.
		/// </summary>
		IconPaintBucket,

		/// <summary>
		/// Indicates that image to use for the gradient paint bucket.
		/// </summary>
		IconPaintBucketGradient,

		/// <summary>
		/// Indicates that image to use for the hatch paint bucket.
		/// </summary>
		IconPaintBucketHatch,

		/// <summary>
		/// Indicates that image to use for a generic node.
		/// </summary>
		GenericNode,

		/// <summary>
		/// Indicates that image to use for an ellipsis.
		/// </summary>
		Ellipsis,
	}
}
