// Stand-in for the chart core's preset serialization (not to be had here): writes the chart's changed
// simple-valued properties, and those of its appearances, as XML headed by a comment naming the preset;
// reads them back.
namespace Infragistics.UltraChart.Resources
{
	using System;
	using System.ComponentModel;
	using System.IO;
	using System.Xml;
	using Infragistics.UltraChart.Resources.Appearance;

	internal static class PresetSerializer
	{
		private const int MaxDepth = 5;

		private static bool Simple(Type t) { return t.IsPrimitive || t.IsEnum || t == typeof(string) || t == typeof(double) || t == typeof(System.Drawing.Color) || t == typeof(System.Drawing.Font) || t == typeof(decimal); }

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
			WriteObject(w, chart, "UltraChart", 0);
			w.Flush();
		}

		private static void WriteObject(XmlWriter w, object o, string name, int depth)
		{
			w.WriteStartElement(name);
			PropertyDescriptorCollection props = TypeDescriptor.GetProperties(o);
			foreach (PropertyDescriptor pd in props)
			{
				if (!Wanted(pd, o, depth == 0) || pd.IsReadOnly || !Simple(pd.PropertyType)) continue;
				try { if (!pd.ShouldSerializeValue(o)) continue; } catch { continue; }
				object v = pd.GetValue(o);
				if (v == null) continue;
				w.WriteAttributeString(pd.Name, TypeDescriptor.GetConverter(pd.PropertyType).ConvertToInvariantString(v));
			}
			if (depth < MaxDepth)
				foreach (PropertyDescriptor pd in props)
				{
					if (!Wanted(pd, o, depth == 0) || Simple(pd.PropertyType) || !typeof(ChartAppearance).IsAssignableFrom(pd.PropertyType)) continue;
					object v = pd.GetValue(o);
					if (v != null) WriteObject(w, v, pd.Name, depth + 1);
				}
			w.WriteEndElement();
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
			foreach (XmlNode n in doc.ChildNodes)
				if (n is XmlElement) ReadObject((XmlElement)n, chart);
		}

		private static void ReadObject(XmlElement e, object o)
		{
			PropertyDescriptorCollection props = TypeDescriptor.GetProperties(o);
			foreach (XmlAttribute a in e.Attributes)
			{
				PropertyDescriptor pd = props[a.Name];
				if (pd == null || pd.IsReadOnly) continue;
				try { pd.SetValue(o, TypeDescriptor.GetConverter(pd.PropertyType).ConvertFromInvariantString(a.Value)); } catch (Exception) { }
			}
			foreach (XmlNode n in e.ChildNodes)
			{
				if (!(n is XmlElement)) continue;
				PropertyDescriptor pd = props[n.Name];
				object v = pd == null ? null : pd.GetValue(o);
				if (v != null) ReadObject((XmlElement)n, v);
			}
		}
	}
}
