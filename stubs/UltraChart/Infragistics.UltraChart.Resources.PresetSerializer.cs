// Stand-in for the chart core's preset serialization (not to be had here): writes the chart's changed
// simple-valued properties, and those of its appearances, as XML headed by a comment naming the preset,
// with the items of its collections (series, layers, legends, chart texts, points, ...); reads them back.
// An item is written once and referred to by its id where the chart holds it again (a layer's series, its
// chart area and axes, a legend's layers).
namespace Infragistics.UltraChart.Resources
{
	using System;
	using System.Collections;
	using System.Collections.Generic;
	using System.ComponentModel;
	using System.IO;
	using System.Xml;
	using Infragistics.UltraChart.Resources.Appearance;

	internal static class PresetSerializer
	{
		private const int MaxDepth = 5;

		private static bool Simple(Type t) { return t.IsPrimitive || t.IsEnum || t == typeof(string) || t == typeof(double) || t == typeof(System.Drawing.Color) || t == typeof(System.Drawing.Font) || t == typeof(System.Drawing.Rectangle) || t == typeof(decimal); }

		private static bool Wanted(PropertyDescriptor pd, object owner, bool root)
		{
			if (pd.SerializationVisibility == DesignerSerializationVisibility.Hidden || !pd.IsBrowsable) return false;
			if (root && pd.ComponentType.Assembly != typeof(PresetSerializer).Assembly && pd.Name != "BackColor") return false;
			return true;
		}

		public static void Save(object chart, TextWriter writer, string presetName, string presetDescription)
		{
			XmlTextWriter w = new XmlTextWriter(writer);
			w.Formatting = Formatting.Indented;
			System.Text.StringBuilder info = new System.Text.StringBuilder();
			using (XmlWriter iw = XmlWriter.Create(info, new XmlWriterSettings { OmitXmlDeclaration = true }))
			{
				iw.WriteStartElement("PresetInfo");
				iw.WriteAttributeString("PresetName", presetName ?? "");
				iw.WriteAttributeString("PresetDescription", presetDescription ?? "");
				iw.WriteEndElement();
			}
			w.WriteComment(info.ToString());
			WriteObject(w, chart, "UltraChart", 0, new Items());
			w.Flush();
		}

		/// <summary>The items of one save or load by id: those written, those read, and the references to set once all are read.</summary>
		private sealed class Items
		{
			private readonly System.Runtime.Serialization.ObjectIDGenerator ids = new System.Runtime.Serialization.ObjectIDGenerator();
			public readonly HashSet<string> Written = new HashSet<string>();
			public readonly Dictionary<string, object> Read = new Dictionary<string, object>();
			public readonly List<Action> Later = new List<Action>();
			public string Id(object o) { bool first; return ids.GetId(o, out first).ToString(System.Globalization.CultureInfo.InvariantCulture); }
		}

		private static bool IsList(PropertyDescriptor pd) { return typeof(ChartCollectionBase).IsAssignableFrom(pd.PropertyType) || typeof(PaintElementCollection).IsAssignableFrom(pd.PropertyType); }

		/// <summary>A hidden property that refers to items the preset holds elsewhere (a layer's chart area and axes, a legend's layers).</summary>
		private static bool Reference(PropertyDescriptor pd, bool root)
		{
			return pd.SerializationVisibility == DesignerSerializationVisibility.Hidden && pd.IsBrowsable && (!root || pd.ComponentType.Assembly == typeof(PresetSerializer).Assembly)
				&& (typeof(ChartCollectionBase).IsAssignableFrom(pd.PropertyType) || (!pd.IsReadOnly && typeof(ChartAppearance).IsAssignableFrom(pd.PropertyType)));
		}

		private static void WriteObject(XmlWriter w, object o, string name, int depth, Items items)
		{
			w.WriteStartElement(name);
			WriteBody(w, o, depth, items);
			w.WriteEndElement();
		}

		private static void WriteBody(XmlWriter w, object o, int depth, Items items)
		{
			PropertyDescriptorCollection props = TypeDescriptor.GetProperties(o);
			foreach (PropertyDescriptor pd in props)
			{
				if (Reference(pd, depth == 0) && !IsList(pd)) { object r = pd.GetValue(o); if (r != null) w.WriteAttributeString(pd.Name + ".Ref", items.Id(r)); continue; }
				if (!Wanted(pd, o, depth == 0) || pd.IsReadOnly || !Simple(pd.PropertyType)) continue;
				try { if (!pd.ShouldSerializeValue(o)) continue; } catch { continue; }
				object v = pd.GetValue(o);
				if (v == null) continue;
				w.WriteAttributeString(pd.Name, TypeDescriptor.GetConverter(pd.PropertyType).ConvertToInvariantString(v));
			}
			if (depth < MaxDepth)
				foreach (PropertyDescriptor pd in props)
				{
					bool reference = Reference(pd, depth == 0) && IsList(pd);
					if (!reference && (!Wanted(pd, o, depth == 0) || Simple(pd.PropertyType) || !(IsList(pd) || typeof(ChartAppearance).IsAssignableFrom(pd.PropertyType)))) continue;
					object v = pd.GetValue(o);
					if (v == null || (v is IList && ((IList)v).Count == 0)) continue;
					if (!(v is IList)) { WriteObject(w, v, pd.Name, depth + 1, items); continue; }
					w.WriteStartElement(pd.Name);
					foreach (object item in (IList)v)
					{
						string id = items.Id(item);
						bool first = !reference && items.Written.Add(id);
						w.WriteStartElement("Item");
						w.WriteAttributeString(first ? "Preset.Id" : "Preset.Ref", id);
						if (first) w.WriteAttributeString("Preset.Type", item.GetType().FullName + ", " + item.GetType().Assembly.GetName().Name);
						if (first) WriteBody(w, item, depth + 1, items);
						w.WriteEndElement();
					}
					w.WriteEndElement();
				}
		}

		/// <summary>Puts the properties that have a default (and those of the appearances) back to it.</summary>
		public static void Reset(object o, int depth)
		{
			foreach (PropertyDescriptor pd in TypeDescriptor.GetProperties(o))
			{
				if (!Wanted(pd, o, depth == 0)) continue;
				if (Simple(pd.PropertyType)) { if (!pd.IsReadOnly && pd.CanResetValue(o)) try { pd.ResetValue(o); } catch (Exception) { } }
				else if (depth < MaxDepth && typeof(ChartAppearance).IsAssignableFrom(pd.PropertyType)) { object v = pd.GetValue(o); if (v != null) Reset(v, depth + 1); }
			}
		}

		public static void Load(object chart, TextReader reader)
		{
			XmlDocument doc = new XmlDocument();
			XmlTextReader r = new XmlTextReader(reader.ReadToEnd(), XmlNodeType.Element, null);
			r.XmlResolver = null;
			doc.Load(r);
			Items items = new Items();
			foreach (XmlNode n in doc.ChildNodes)
				if (n is XmlElement) ReadObject((XmlElement)n, chart, items);
			foreach (Action set in items.Later) set();
		}

		private static void ReadObject(XmlElement e, object o, Items items)
		{
			PropertyDescriptorCollection props = TypeDescriptor.GetProperties(o);
			foreach (XmlAttribute a in e.Attributes)
			{
				bool reference = a.Name.EndsWith(".Ref");
				PropertyDescriptor pd = props[reference ? a.Name.Substring(0, a.Name.Length - 4) : a.Name];
				if (pd == null || pd.IsReadOnly) continue;
				string id = a.Value;
				if (reference) items.Later.Add(() => { object v; if (items.Read.TryGetValue(id, out v)) pd.SetValue(o, v); });
				else try { pd.SetValue(o, TypeDescriptor.GetConverter(pd.PropertyType).ConvertFromInvariantString(a.Value)); } catch (Exception) { }
			}
			foreach (XmlNode n in e.ChildNodes)
			{
				if (!(n is XmlElement)) continue;
				PropertyDescriptor pd = props[n.Name];
				object v = pd == null ? null : pd.GetValue(o);
				if (v is IList) ReadItems((XmlElement)n, (IList)v, items);
				else if (v != null) ReadObject((XmlElement)n, v, items);
			}
		}

		/// <summary>Puts the preset's items in place of the collection's; each item is made of its type (for the collection's chart) and read, a reference is set once all are read.</summary>
		private static void ReadItems(XmlElement e, IList list, Items items)
		{
			IChartComponent component = list is ChartCollectionBase ? ((ChartCollectionBase)list).ChartComponent : null;
			list.Clear();
			foreach (XmlNode n in e.ChildNodes)
			{
				XmlElement i = n as XmlElement;
				if (i == null) continue;
				if (i.HasAttribute("Preset.Ref"))
				{
					string id = i.GetAttribute("Preset.Ref");
					items.Later.Add(() => { object v; if (items.Read.TryGetValue(id, out v) && !list.Contains(v)) list.Add(v); });
					continue;
				}
				Type t = Type.GetType(i.GetAttribute("Preset.Type"), false);
				if (t == null) continue;
				object item = t.GetConstructor(new Type[] { typeof(IChartComponent) }) != null ? Activator.CreateInstance(t, component) : Activator.CreateInstance(t);
				ReadObject(i, item, items);
				items.Read[i.GetAttribute("Preset.Id")] = item;
				list.Add(item);
			}
			if (component != null) ((ChartCollectionBase)list).SetComponent(component);
		}
	}
}
