/*
 * Gives the PropertyGrid an object that carries a web component's DataSource and DataMember, read
 * once by reflection when the pack is built, so that both can be edited with the standard web
 * design-time converters. Those converters receive a CustomTypeDesciptorContext wrapping the
 * grid's context, which swaps the pack for the component it holds: Instance becomes the component
 * and Container becomes the container of the component's site. Services, the property descriptor
 * and change notifications go straight to the wrapped context. Setting the pack's properties
 * changes only its own fields.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Reflection;

namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// Each PropertyGrid selected object will be an instance of this
	/// generic class.
	/// </summary>
	public class WebPropPack : IPropPack
	{
		private object          _DataSource = null;
		private string			_DataMember = null;
		private IComponent      _Component  = null;

		public WebPropPack( IComponent Component )
		{
			this._Component = Component;
			if( _Component != null )
			{
				// Reading by name through reflection needs the component to have public DataSource
				// and DataMember properties; with a null component both fields stay null.
				this._DataSource	= _Component.GetType().InvokeMember( "DataSource",
					BindingFlags.GetProperty,
					null, _Component, null );
				// The cast accepts null but not a non-string value.
				this._DataMember	= (string)_Component.GetType().InvokeMember( "DataMember",
					BindingFlags.GetProperty,
					null, _Component, null );
			}
		}

		[ DesignerSerializationVisibility( System.ComponentModel.DesignerSerializationVisibility.Hidden ),
		  Browsable( false ) ]
		public IComponent Component
		{
			get{ return _Component; }
			set{ _Component = value; }
		}
		#region DataSource property

		[DefaultValue( null ),
		RefreshProperties( RefreshProperties.All ),		 
		TypeConverter( typeof( WebPropPack.DataSourceConverter ) )]		
		public object DataSource
		{
			get{ return this._DataSource; }
			set{ this._DataSource = value; }
		}

		[DefaultValue( "" ),
		TypeConverter( typeof( WebPropPack.DataMemberConverter ) )]
		public string DataMember
		{
			get{ return this._DataMember; }
			set{ this._DataMember = value; }
		}
		private class DataSourceConverter : System.Web.UI.Design.DataSourceConverter
		{
			public DataSourceConverter()
			{
			}

			public override StandardValuesCollection GetStandardValues( ITypeDescriptorContext context )
			{
				// The base converter sees the wrapped context, so it works from the component's
				// container instead of the pack's.
				CustomTypeDesciptorContext contextOverrideInstance = new CustomTypeDesciptorContext( context );
				return base.GetStandardValues( contextOverrideInstance );
			}
		}

		public class DataMemberConverter: System.Web.UI.Design.DataMemberConverter
		{
			public DataMemberConverter()
			{
			}		
	
			public override StandardValuesCollection GetStandardValues( ITypeDescriptorContext context )
			{
				CustomTypeDesciptorContext contextOverrideInstance = new CustomTypeDesciptorContext( context );
				return base.GetStandardValues( contextOverrideInstance );
			}

			/// <summary>
			/// Also wrapped so that the check for standard values is made against the same
			/// substituted context as GetStandardValues.
			/// </summary>
			public override bool GetStandardValuesSupported( ITypeDescriptorContext context )
			{
				CustomTypeDesciptorContext contextOverrideInstance = new CustomTypeDesciptorContext( context );
				return base.GetStandardValuesSupported( contextOverrideInstance );
			}
		}

		#endregion DataSource property
	}

	internal class CustomTypeDesciptorContext : ITypeDescriptorContext, IServiceProvider
	{
		ITypeDescriptorContext baseContext;
		
		public CustomTypeDesciptorContext( ITypeDescriptorContext context )
		{
			this.baseContext = context;
		}
	
		#region ITypeDescriptorContext Members

		IContainer ITypeDescriptorContext.Container
		{
			get
			{
				if( this.baseContext != null && this.baseContext.Instance != null )
				{
					if( this.baseContext.Instance is WebPropPack )
					{
						// The component must be sited here; WebPropPack and WinPropPack both hand
						// over the container their component lives in.
						return ( (WebPropPack)this.baseContext.Instance ).Component.Site.Container;
					}
					else if ( this.baseContext.Instance is WinPropPack )
					{
						return ( (WinPropPack)this.baseContext.Instance ).Component.Site.Container;
					}
				}

				// Any other instance, or none, falls back to the wrapped context's container.
				return this.baseContext.Container;
			}
		}

		object ITypeDescriptorContext.Instance
		{
			get
			{
				if( this.baseContext != null && this.baseContext.Instance != null )
				{
					if( this.baseContext.Instance is WebPropPack )
					{
						// Only a WebPropPack is unwrapped; a WinPropPack instance is passed
						// through unchanged.
						return ( (WebPropPack)this.baseContext.Instance ).Component;
					}
				}

				return this.baseContext.Instance;
			}
		}

		#endregion

		#region IServiceProvider Members

		object IServiceProvider.GetService(Type serviceType)
		{
			return this.baseContext.GetService( serviceType );
		}

		#endregion

		#region ITypeDescriptorContext Members

		PropertyDescriptor ITypeDescriptorContext.PropertyDescriptor
		{
			get
			{
				return this.baseContext.PropertyDescriptor;
			}
		}

		bool ITypeDescriptorContext.OnComponentChanging()
		{
			return this.baseContext.OnComponentChanging();
		}

		void ITypeDescriptorContext.OnComponentChanged()
		{
			this.baseContext.OnComponentChanged();
		}

		#endregion
	}
}
