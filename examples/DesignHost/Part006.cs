/*
 * Sites an UltraListView holding two items on a design surface whose root is a Form, prints which
 * designer it got, invokes each verb the designer offers in turn, then prints each item's text.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Windows.Forms;
using Infragistics.Win.UltraWinListView;

namespace DesignHost
{
	internal static partial class Program
	{
		/// <summary>The designer host's part: sites a list view on a design surface and invokes its designer's verb.</summary>
		[Job("listview-designer")]
		private static void ListViewDesigner(string[] args)
		{
			// Disposing the surface at the end also disposes the components created through its
			// host.
			using (DesignSurface surface = new DesignSurface())
			{
				surface.BeginLoad(typeof(Form));
				IDesignerHost host = (IDesignerHost)surface.GetService(typeof(IDesignerHost));
				UltraListView listView = (UltraListView)host.CreateComponent(typeof(UltraListView), "ultraListView1");
				listView.Items.Add(new UltraListViewItem("First item"));
				listView.Items.Add(new UltraListViewItem("Second item"));
				IDesigner designer = host.GetDesigner(listView);
				Console.WriteLine("designer: " + (designer == null ? "none" : designer.GetType().FullName));
				foreach (DesignerVerb verb in designer.Verbs)
				{
					Console.WriteLine("verb: " + verb.Text);
					verb.Invoke();
				}
				foreach (ListViewItem item in listView.Items)
					Console.WriteLine("item: " + item.Text);
			}
		}
	}
}
