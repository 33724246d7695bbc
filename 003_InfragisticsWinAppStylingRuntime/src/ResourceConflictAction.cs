namespace Infragistics.Win.AppStyling.Runtime
{

	#region ResourceConflictAction enum

	/// <summary>
	/// Actions to be performed on a resource conflict.
	/// </summary>
	internal enum ResourceConflictAction
	{
		/// <summary>
		/// Prompt the user to specify the action.
		/// </summary>
		Prompt,

		/// <summary>
		/// Store the new resource under a new name.
		/// </summary>
		Rename,

		/// <summary>
		/// Replace the existing resource with the new resource.
		/// </summary>
		Replace,

		/// <summary>
		/// Do not store the new resource.
		/// </summary>
		Skip,

		/// <summary>
		/// Stop storing resources.
		/// </summary>
		Stop
	}
	#endregion ResourceConflictAction enum
}
