// Stand-in for the Infragistics.Shared part of the component suite's run-time (not to be had here):
// only the members the parts call.
using System;
using System.Collections;

namespace Infragistics.Shared
{
	/// <summary>Asked for run-time overrides of an assembly's resource strings; nothing sets any, so it has none.</summary>
	public class ResourceCustomizer
	{
		public ResourceCustomizer()
		{
		}

		/// <summary>The override of the given key: always null, as no override is set.</summary>
		public string GetCustomizedString(string name)
		{
			return null;
		}
	}

	/// <summary>Names a property page (its tab caption and the control type that shows it).</summary>
	[AttributeUsage(AttributeTargets.Class, AllowMultiple = true)]
	public class UltraPropertyPageAttribute : Attribute
	{
		private readonly string tabCaption;
		private readonly Type ultraPropControlType;
		private readonly string ultraPropControlTypeName;

		public UltraPropertyPageAttribute(string tabCaption, Type ultraPropControlType)
		{
			this.tabCaption = tabCaption;
			this.ultraPropControlType = ultraPropControlType;
		}

		public UltraPropertyPageAttribute(string tabCaption, string ultraPropControlType)
		{
			this.tabCaption = tabCaption;
			this.ultraPropControlTypeName = ultraPropControlType;
		}

		public virtual string TabCaption
		{
			get { return tabCaption; }
		}
	}
}

namespace Infragistics.Shared
{
	/// <summary>An object that releases what it holds once, on Dispose.</summary>
	public abstract class DisposableObject : IDisposable
	{
		private bool disposed;
		public bool Disposed { get { return disposed; } }
		public void Dispose()
		{
			if (disposed) return;
			disposed = true;
			OnDispose();
			GC.SuppressFinalize(this);
		}
		protected virtual void OnDispose() { }
	}

	/// <summary>An item a selection manager selects and drags.</summary>
	public interface ISelectableItem
	{
		bool IsSelected { get; }
	}

	/// <summary>A property change of an object, with the change of a sub-object that set it off.</summary>
	public class PropChangeInfo
	{
		public PropChangeInfo(object source, object propId, PropChangeInfo trigger) { Source = source; PropId = propId; Trigger = trigger; }
		public object Source { get; private set; }
		public object PropId { get; private set; }
		public PropChangeInfo Trigger { get; private set; }
		/// <summary>The change that started this chain (the innermost); with a source, the first change of that source.</summary>
		public PropChangeInfo FindTrigger(object source)
		{
			for (PropChangeInfo p = this; p != null; p = p.Trigger)
				if (source != null ? p.Source == source : p.Trigger == null) return p;
			return null;
		}
	}

	public delegate void SubObjectPropChangeEventHandler(PropChangeInfo propChange);
}

namespace Infragistics.Shared.Serialization
{
	// The namespace the using lines of parts 005 and 008 name; nothing in it is called.
	internal class NamespaceHolder { }
}

namespace Infragistics.Shared
{
    using System.ComponentModel;

    /// <summary>Shows an object to a property browser through a type descriptor whose properties can be filtered.</summary>
    public class CustomTypeDescriptorAdapter : ICustomTypeDescriptor
    {
        private readonly object component;

        public CustomTypeDescriptorAdapter(object component) { this.component = component; }

        protected virtual bool ShouldIncludeProperty(PropertyDescriptor propertyDescriptor, Attribute[] attributes) { return true; }

        public virtual PropertyDescriptorCollection GetProperties(Attribute[] attributes)
        {
            ArrayList list = new ArrayList();
            foreach (PropertyDescriptor pd in TypeDescriptor.GetProperties(component, attributes))
                if (ShouldIncludeProperty(pd, attributes)) list.Add(pd);
            return new PropertyDescriptorCollection((PropertyDescriptor[])list.ToArray(typeof(PropertyDescriptor)));
        }

        public virtual PropertyDescriptorCollection GetProperties() { return GetProperties(null); }
        public AttributeCollection GetAttributes() { return TypeDescriptor.GetAttributes(component); }
        public string GetClassName() { return TypeDescriptor.GetClassName(component); }
        public string GetComponentName() { return TypeDescriptor.GetComponentName(component); }
        public TypeConverter GetConverter() { return TypeDescriptor.GetConverter(component); }
        public EventDescriptor GetDefaultEvent() { return TypeDescriptor.GetDefaultEvent(component); }
        public PropertyDescriptor GetDefaultProperty() { return TypeDescriptor.GetDefaultProperty(component); }
        public object GetEditor(Type editorBaseType) { return TypeDescriptor.GetEditor(component, editorBaseType); }
        public EventDescriptorCollection GetEvents() { return TypeDescriptor.GetEvents(component); }
        public EventDescriptorCollection GetEvents(Attribute[] attributes) { return TypeDescriptor.GetEvents(component, attributes); }
        public object GetPropertyOwner(PropertyDescriptor pd) { return component; }
    }
}


namespace Infragistics.Shared
{
	/// <summary>A licensed control of the suite (its about box shows it).</summary>
	public interface IUltraLicensedComponent
	{
	}

	/// <summary>The suite's about box: names the component and its assembly version.</summary>
	public class AboutDialog : System.Windows.Forms.Form
	{
		public AboutDialog(IUltraLicensedComponent component)
		{
			System.Reflection.AssemblyName name = component.GetType().Assembly.GetName();
			Text = "About " + component.GetType().Name;
			System.Windows.Forms.Label label = new System.Windows.Forms.Label();
			label.Dock = System.Windows.Forms.DockStyle.Fill;
			label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			label.Text = component.GetType().FullName + "\n" + name.Name + " " + name.Version;
			System.Windows.Forms.Button ok = new System.Windows.Forms.Button();
			ok.Text = "OK";
			ok.Dock = System.Windows.Forms.DockStyle.Bottom;
			ok.DialogResult = System.Windows.Forms.DialogResult.OK;
			Controls.Add(label);
			Controls.Add(ok);
			AcceptButton = ok;
			ClientSize = new System.Drawing.Size(320, 140);
			StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
		}
	}
}

// The property grid of the suite's property pages.
namespace Infragistics.Shared
{
    using System.ComponentModel;
    using System.Windows.Forms;

    /// <summary>A PropertyGrid that edits objects on behalf of a component (whose services its editors use).</summary>
    public class UltraPropPagePropertyGrid : PropertyGrid, System.IServiceProvider
    {
        /// <summary>The services of the edited component's site.</summary>
        object System.IServiceProvider.GetService(System.Type serviceType) { IComponent c = component as IComponent; return c != null && c.Site != null ? c.Site.GetService(serviceType) : GetService(serviceType); }
        private object component;
        public UltraPropPagePropertyGrid() { }
        public UltraPropPagePropertyGrid(object component) { Initialize(component); }
        /// <summary>The component the edited objects belong to.</summary>
        public object Component { get { return component; } }
        public void Initialize(object component)
        {
            // The component is only kept: taking its site would make the grid's Dispose remove it from its container.
            this.component = component;
        }
    }
}

// Named in a using only.
namespace Infragistics.Shared.Collections { internal class NamespaceHolder { } }
