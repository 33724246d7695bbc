/*
 * Defines the DataSource and DataMember pair the wizard edits, and a Windows Forms version that
 * copies both values from a component by reflection when it is made; later edits change only these
 * copies, not the component.
 */
using System.ComponentModel;
using System.Drawing.Design;
using System.Reflection;

namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// The data connection the wizard's property grid edits for the chart.
	/// </summary>
	public interface IPropPack
	{
		object DataSource { get; set; }
		string DataMember { get; set; }
	}

	/// <summary>
	/// The Windows Forms chart's DataSource and DataMember, read from the component when made.
	/// </summary>
	public class WinPropPack : IPropPack
	{
		private object _DataSource = null;
		private string _DataMember = null;
		private IComponent _Component = null;

		public WinPropPack(IComponent Component)
		{
			this._Component = Component;
			if (_Component != null)
			{
				// InvokeMember with GetProperty reads the properties by name, so the component's
				// type needs public DataSource and DataMember properties or the call throws.
				this._DataSource = _Component.GetType().InvokeMember("DataSource", BindingFlags.GetProperty, null, _Component, null);
				this._DataMember = (string)_Component.GetType().InvokeMember("DataMember", BindingFlags.GetProperty, null, _Component, null);
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
		public IComponent Component
		{
			get { return _Component; }
			set { _Component = value; }
		}

		/// <summary>
		/// RefreshProperties.All makes the grid re-read every property after a change, so
		/// DataMember follows a new source; AttributeProvider lends IListSource's attributes to
		/// this object-typed property.
		/// </summary>
		[DefaultValue(null), RefreshProperties(RefreshProperties.All),
		 AttributeProvider(typeof(System.ComponentModel.IListSource))]
		public object DataSource
		{
			get { return this._DataSource; }
			set { this._DataSource = value; }
		}

		/// <summary>
		/// This editor lists the member names of the DataSource found on the same object.
		/// </summary>
		[DefaultValue(""),
		 Editor("System.Windows.Forms.Design.DataMemberListEditor, System.Design", typeof(UITypeEditor))]
		public string DataMember
		{
			get { return this._DataMember; }
			set { this._DataMember = value; }
		}
	}
}
