// Stand-in for the chart's design-assembly proxies (Infragistics.Win.UltraWinChart.WinChartHelper; part of the
// chart core, not to be had here): they load the design assembly by the name given and call its chart wizard,
// presets selector and default preset by reflection, so the run-time assembly needs no reference to it.
// Resolving the (strong) name is the host's part (an AssemblyResolve handler or the type-resolution service).
namespace Infragistics.Win.UltraWinChart.WinChartHelper
{
	/// <summary>What a preset holds: everything, the look only, or the behaviour only.</summary>
	public enum PresetType { All, Appearance, Behavior }
}

namespace Infragistics.Win.UltraWinChart.WinChartHelper.Shared
{
	using System;
	using System.ComponentModel;
	using System.IO;
	using System.Reflection;
	using Infragistics.UltraChart.Resources;

	/// <summary>Loads the design assembly; Error and Message tell whether that worked.</summary>
	public abstract class DesignAssemblyProxy : IDisposable
	{
		protected readonly Assembly design;
		private readonly string message = "";
		private object component;

		protected DesignAssemblyProxy(string assemblyName)
		{
			try { design = Assembly.Load(assemblyName); }
			catch (Exception e) { message = e.Message; }
		}

		public bool Error { get { return design == null; } }
		public string Message { get { return message; } }
		public object Component { get { return component; } set { component = value; } }

		protected Type DesignType(string name) { return design.GetType(name, true); }

		/// <summary>The design assembly's wizard settings (ChartWizard.Settings), loaded on first use.</summary>
		protected object Settings()
		{
			Type wizard = DesignType("Infragistics.UltraChart.Design.ChartWizard");
			PropertyInfo p = wizard.GetProperty("Settings", BindingFlags.Public | BindingFlags.Static);
			object settings = p.GetValue(null, null);
			if (settings == null)
			{
				MethodInfo load = DesignType("Infragistics.UltraChart.Design.DesignerSettings").GetMethod("Load", BindingFlags.Public | BindingFlags.Static);
				settings = load.Invoke(null, new object[] { "ChartDesignerSettings" });
				p.SetValue(null, settings, null);
			}
			return settings;
		}

		protected static object Get(object o, string name) { return o.GetType().GetProperty(name).GetValue(o, null); }

		public virtual void Dispose() { }
	}

	/// <summary>Shows the design assembly's chart wizard.</summary>
	public class ChartWizardProxy : DesignAssemblyProxy
	{
		public ChartWizardProxy(string assemblyName) : base(assemblyName) { }

		/// <summary>Shows the wizard on the chart; when the chart was just dropped (outOfBox) only if the settings say to launch it.</summary>
		public void ShowDialog(IChartComponent chart, bool outOfBox)
		{
			if (outOfBox && !(bool)Get(Settings(), "LaunchOnce")) return;
			Type wizard = DesignType("Infragistics.UltraChart.Design.ChartWizard");
			object w = wizard.GetMethod("Create", BindingFlags.Public | BindingFlags.Static).Invoke(null, null);
			try { wizard.GetMethod("ShowDialog", new Type[] { typeof(IComponent) }).Invoke(w, new object[] { (IComponent)chart }); }
			finally { if (w is IDisposable) ((IDisposable)w).Dispose(); }
		}
	}

	/// <summary>Shows the design assembly's presets selector.</summary>
	public class ChartPresetsProxy : DesignAssemblyProxy
	{
		public ChartPresetsProxy(string assemblyName) : base(assemblyName) { }

		public void ShowDialog(object component)
		{
			if (Error) return;
			Type selector = DesignType("Infragistics.UltraChart.Design.WinChartPresetsSelector");
			object s = Activator.CreateInstance(selector);
			try { selector.GetMethod("ShowDialog", new Type[] { typeof(IComponent) }).Invoke(s, new object[] { (IComponent)component }); }
			finally { if (s is IDisposable) ((IDisposable)s).Dispose(); }
		}
	}

	/// <summary>Loads the default preset into a newly dropped chart.</summary>
	public class DefaultPresetProxy : DesignAssemblyProxy
	{
		public DefaultPresetProxy(string assemblyName) : base(assemblyName) { }

		/// <summary>Loads the preset file of the settings, or else the design assembly's own default preset, when the settings say to use one.</summary>
		public void LoadDefaultPreset(UltraChart chart)
		{
			if (chart == null) return;
			object settings = Settings();
			if (!(bool)Get(settings, "UseDefaultPreset")) return;
			string path = (string)Get(settings, "DefaultPresetPath");
			if (path != null && path.Length > 0 && File.Exists(path)) { chart.LoadPreset(path, true); return; }
			using (Stream s = design.GetManifestResourceStream("Infragistics.UltraChart.Design.DefaultPresets.UltraChartDefaultPreset.xml"))
				if (s != null) chart.LoadPreset(s, true);
		}
	}
}
