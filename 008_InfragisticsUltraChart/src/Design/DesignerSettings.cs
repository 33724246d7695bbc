/*
 * Holds three chart-wizard preferences and stores them as text under a per-name subkey of the
 * current user's registry. Load builds a fresh instance and overwrites only the values it finds,
 * and Save writes all three back.
 */
using System;
using Microsoft.Win32;

namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// The chart wizard's preferences, kept under HKCU\Software\Infragistics\&lt;name&gt;.
	/// </summary>
	public class DesignerSettings
	{
		private const string RootKey = @"Software\Infragistics\";

		private bool launchOnce = true;
		private bool useDefaultPreset = true;
		private string defaultPresetPath = "";

		public bool LaunchOnce
		{
			get { return launchOnce; }
			set { launchOnce = value; }
		}

		public bool UseDefaultPreset
		{
			get { return useDefaultPreset; }
			set { useDefaultPreset = value; }
		}

		public string DefaultPresetPath
		{
			get { return defaultPresetPath; }
			set { defaultPresetPath = value; }
		}

		/// <summary>
		/// Reads the settings saved under the name; missing values keep their defaults.
		/// </summary>
		public static DesignerSettings Load(string name)
		{
			DesignerSettings settings = new DesignerSettings();
			// OpenSubKey returns null when the subkey is absent, which the check below treats as
			// nothing saved, leaving the initializers' defaults: true, true and an empty path.
			using (RegistryKey key = Registry.CurrentUser.OpenSubKey(RootKey + name))
			{
				if (key != null)
				{
					// Save stores booleans as bool.ToString text, such as "True", which
					// Convert.ToBoolean parses back; the current field value is the fallback when
					// a value name is missing.
					settings.launchOnce = Convert.ToBoolean(key.GetValue("LaunchOnce", settings.launchOnce));
					settings.useDefaultPreset = Convert.ToBoolean(key.GetValue("UseDefaultPreset", settings.useDefaultPreset));
					settings.defaultPresetPath = (string)key.GetValue("DefaultPresetPath", settings.defaultPresetPath);
				}
			}
			return settings;
		}

		public void Save(string name)
		{
			// CreateSubKey opens the key for writing and creates it if absent, so Save also works
			// on first use.
			using (RegistryKey key = Registry.CurrentUser.CreateSubKey(RootKey + name))
			{
				key.SetValue("LaunchOnce", launchOnce.ToString());
				key.SetValue("UseDefaultPreset", useDefaultPreset.ToString());
				// Registry values can't be null, so a null path is stored as empty text and is
				// read back by Load as empty.
				key.SetValue("DefaultPresetPath", defaultPresetPath == null ? "" : defaultPresetPath);
			}
		}
	}
}
