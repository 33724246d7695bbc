/*
 * Extender component that gives any control tooltip text, stored in a hashtable keyed by control.
 * Setting non-empty text for a new control stores it and hooks its hover, leave and disposed
 * events. Setting empty text for a stored control unhooks and removes it. Hovering shows one
 * shared tooltip built for that control, leaving hides it, and disposing a control clears its
 * entry. Disposing the component clears every entry and then the tooltip.
 */
using System;
using System.ComponentModel;
using System.Collections;
using System.Collections.Generic;
using System.Security;
using System.Security.Permissions;
using System.Windows.Forms;
using System.Drawing.Design;

using Infragistics.Win;
using Infragistics.Shared;
using Infragistics.Win.UltraWinToolbars;

namespace Infragistics.Win.UltraWinTree.Design
{
	/// <summary>
	/// ProvideProperty makes design surfaces offer a ToolTip property on each control, read and
	/// written through GetToolTip and SetToolTip.
	/// </summary>
	[ToolboxItem(false)]
	[ProvideProperty( "ToolTip", typeof(Control) )]
	internal class IGToolTip : Infragistics.Win.UltraComponentBase, IExtenderProvider
	{
		#region Private Members

		private IContainer container;
		/// <summary>
		/// Holds only controls with non-empty text, and exactly those controls have this
		/// component's event handlers hooked.
		/// </summary>
		private Hashtable extenderPropertyTable;
		/// <summary>
		/// One tooltip shared by all controls, rebuilt whenever a different control is hovered.
		/// </summary>
		private Infragistics.Win.ToolTip tooltip;

		#endregion

        #region Constructors

		public IGToolTip() 
        {
			extenderPropertyTable = new Hashtable( 5 );
        }
		
		/// <summary>
		/// Adding the component to the container lets the container dispose it together with its
		/// other components.
		/// </summary>
		public IGToolTip( IContainer container ) : this()
		{
			this.container = container;

			if ( this.container != null )
				this.container.Add(this);
		}

        #endregion

        #region IExtenderProvider Interface

		/// <summary>
		/// Any Control can be extended; every other object is refused, and SetToolTip ignores it.
		/// </summary>
		bool IExtenderProvider.CanExtend( object extendee )
		{
			if ( extendee is Control )
				return true;

			return false;
		}

        #endregion

        #region Dispose

		protected override void Dispose( bool disposing )
		{
			if ( disposing )
			{
				// remove all the extender objects
				if ( extenderPropertyTable != null && extenderPropertyTable.Count > 0 )
				{
					// Build an array of all the controls, because we can't modify the hashtable within a 'foreach'.
					object[] keys = new object[ extenderPropertyTable.Count ];
					extenderPropertyTable.Keys.CopyTo( keys, 0 );

					// Translate the control keys to their appropriate types, and call SetToolTip.
					foreach ( Control control in keys )
						this.SetToolTip( control, null );
				}

				// Runs after all entries are cleared, so the shared tooltip is disposed even if no
				// cleared control owned it.
				this.DisposeToolTip();
			}

			base.Dispose( disposing );
		}

        #endregion

        #region Public API

		[DefaultValue( (string)null )]
		public string GetToolTip( Control control )
		{
			// Returns null for controls without an entry, matching the declared default value.
			return extenderPropertyTable[ control ] as string;
		}

		/// <summary>
		/// The stored state and the text decide the case. Stored plus empty text removes the entry,
		/// new plus non-empty text adds it, and stored plus non-empty text replaces it. New plus
		/// empty text does nothing, so one control is never hooked twice.
		/// </summary>
		public void SetToolTip( Control control, string text )
		{
			if ( ((IExtenderProvider)this).CanExtend(control) )
			{
				bool alreadyAdded = this.ExtenderPropertyTable.Contains( control );
				bool empty = text == null || text.Length == 0;

				// removing tooltip so unhook
				if ( alreadyAdded && empty )
				{
					this.UnhookExtenderComponent(control);
					this.ExtenderPropertyTable.Remove( control );

					// If the removed control owns the shared tooltip, the tooltip is disposed so
					// it cannot stay tied to a control no longer in the table.
					this.DisposeToolTipIfOwned(control);
				}
				else if ( !alreadyAdded && !empty )	// adding new tooltip
				{
					this.ExtenderPropertyTable.Add( control, text );
					this.HookExtenderComponent(control);
				}
				else if ( alreadyAdded && !empty )	// updating tooltip text
				{
					this.ExtenderPropertyTable[ control ] = text;
				}
			}
		}

        #endregion
        
        #region Private Methods

		private void UnhookExtenderComponent(Control control)
		{
			if ( control != null )
			{
				control.MouseLeave -= new EventHandler( this.OnExtendedControlMouseLeave );
				control.MouseHover -= new EventHandler( this.OnExtendedControlMouseHover );
				control.Disposed   -= new EventHandler( this.OnExtendedControlDisposed );
			}
		}

		private void HookExtenderComponent(Control control)
		{
			if ( control != null )
			{
				control.MouseLeave += new EventHandler( this.OnExtendedControlMouseLeave );
				control.MouseHover += new EventHandler( this.OnExtendedControlMouseHover );
				control.Disposed   += new EventHandler( this.OnExtendedControlDisposed );
			}
		}

		private void OnExtendedControlMouseHover( object sender, EventArgs e )
		{
			this.ShowToolTip( sender as Control );
		}

		private void OnExtendedControlMouseLeave( object sender, EventArgs e )
		{
			this.HideToolTip();
		}

		private void OnExtendedControlDisposed( object sender, EventArgs e )
		{
			// Clearing the entry unhooks the handlers and drops the table's reference to the
			// disposed control.
			this.SetToolTip( sender as Control, null );
		}

		private void ShowToolTip( Control control )
		{
			if ( control == null )
				return;
			
			// A single tooltip serves all controls. If it was last created for another control it is
			// rebuilt, otherwise only its owner and text change.
			if ( this.tooltip != null && this.tooltip.OwningControl != control )
				this.DisposeToolTip();

			if ( this.tooltip == null )
				this.tooltip = new Infragistics.Win.ToolTip( control );

			// The owner is looked up on every show, so it follows the control if it moves to
			// another form; it is null when the form cannot be found.
			Form owningForm = GetOwningForm( control );

			this.tooltip.Owner = owningForm;
			this.tooltip.ToolTipText = ExtenderPropertyTable[ control ] as string;
			this.tooltip.Show();
		}

		private static Form GetOwningForm( Control control )
		{
			try
			{	
				// need unrestricted permissions to get a form from a control

				UIPermission permission = new UIPermission( UIPermissionWindow.AllWindows );
				// The assertion supplies the window permission FindForm needs under partial trust.
				// If a SecurityException is thrown, null is returned and the tooltip gets no
				// owning form.
				permission.Assert();
				return control.FindForm();
			}
			catch(SecurityException)
			{
				return null;
			}
		}

		private void DisposeToolTipIfOwned( Control owner )
		{
			if ( this.tooltip != null && this.tooltip.OwningControl == owner )
				this.DisposeToolTip();
		}

		/// <summary>
		/// Hides before disposing and nulls the field, so the next ShowToolTip creates a fresh
		/// tooltip.
		/// </summary>
		private void DisposeToolTip()
		{
			if ( this.tooltip != null )
			{
				this.tooltip.Hide();
				((Infragistics.Shared.DisposableObject)this.tooltip).Dispose();
				this.tooltip = null;
			}
		}

		private void HideToolTip()
		{
			if ( this.tooltip != null )
				this.tooltip.Hide();
		}

        #endregion

        #region Private Properties

		private Hashtable ExtenderPropertyTable
		{
			get{ return this.extenderPropertyTable; }
		}

        #endregion
	}
}
