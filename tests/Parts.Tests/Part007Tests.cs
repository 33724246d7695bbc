/*
 * Drives the formatted-text support dialogs without user input. It reaches their private controls
 * and handlers through reflection, then asserts on the markup, style strings and result tables
 * they produce. The three helpers look up a field, property or method by name among public and
 * non-public instance members, so a renamed private member makes a test throw instead of failing
 * an assertion. Click sends a toolbar tool through the manager's protected click path. Select
 * switches the editor form's tab and pumps messages so that tab-change handling runs before the
 * next assertion.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using Infragistics.Win.FormattedLinkLabel;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win.SupportDialogs.FormattedTextEditor;
using Xunit;
using FontDialog = Infragistics.Win.SupportDialogs.FormattedTextEditor.FontDialog;

namespace Parts.Tests
{
	/// <summary>The support dialogs: the formatted-text editor form, the font and the hyperlink dialogs.</summary>
	public class Part007Tests
	{
		/// <summary>
		/// Only instance members of any visibility are matched; static members are not found by
		/// these helpers.
		/// </summary>
		private const BindingFlags Any = BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public;

		/// <summary>
		/// GetField, GetProperty and GetMethod return null for an unknown name, so each helper then
		/// throws NullReferenceException; Field's cast throws if the stored value is not a T, and
		/// an overloaded method name makes GetMethod throw AmbiguousMatchException.
		/// </summary>
		private static T Field<T>(object o, string name) { return (T)o.GetType().GetField(name, Any).GetValue(o); }
		private static object Get(object o, string name) { return o.GetType().GetProperty(name, Any).GetValue(o, null); }
		private static object Call(object o, string name, params object[] args) { return o.GetType().GetMethod(name, Any).Invoke(o, args); }

		private static void Click(UltraToolbarsManager manager, string key)
		{
			// Invokes the protected OnToolClick directly, so the tool's handler runs with no
			// visible toolbar and no mouse; the second argument of ToolClickEventArgs is left
			// null.
			typeof(UltraToolbarsManager).GetMethod("OnToolClick", Any).Invoke(manager, new object[] { new ToolClickEventArgs(manager.Tools[key], null) });
		}

		private static void Select(FormattedTextUIEditorForm form, string tabKey)
		{
			UltraTabControl tabs = Field<UltraTabControl>(form, "ultraTabControl1");
			tabs.SelectedTab = tabs.Tabs[tabKey];
			// DoEvents lets the tab control's selection handling finish, which the later asserts
			// rely on to find the raw and value views in step.
			Application.DoEvents();
		}

		[Fact]
		public void EditorForm_RawTabToolbarInsertsTags_TabsKeptInStep_BrokenMarkupShowsError()
		{
			// Value is set before Show, so the raw-text box starts out with that markup when its
			// tab is selected.
			using (FormattedTextUIEditorForm form = new FormattedTextUIEditorForm(new UltraFormattedTextEditor()))
			{
				form.Value = "Hello world";
				form.Show();
				Application.DoEvents();
				Select(form, "RawText");

				TextBox raw = Field<TextBox>(form, "txtXMLValue");
				UltraToolbarsManager manager = Field<UltraToolbarsManager>(form, "ultraToolbarsManager1");
				Assert.Equal("Hello world", raw.Text);
				Assert.True(manager.Tools["Less than"].SharedProps.Visible);
				Assert.True(manager.Tools["Greater than"].SharedProps.Visible);

				// Select(6, 5) marks "world" in "Hello world" (start 6, length 5), so Bold wraps
				// only that word and leaves it selected inside the new tags.
				raw.Select(6, 5);
				Click(manager, "Bold");
				Assert.Equal("Hello <b>world</b>", raw.Text);
				Assert.Equal("world", raw.SelectedText);

				// Center wraps the same selection, which now sits inside the bold tags, so the
				// paragraph nests within <b> as the expected string shows.
				Click(manager, "Center");
				Assert.Equal("Hello <b><p align=\"center\" wraptext=\"true\">world</p></b>", raw.Text);
				// With the caret collapsed at the end, Less than inserts the escaped entity after
				// </b> and wraps nothing.
				raw.Select(raw.TextLength, 0);
				Click(manager, "Less than");
				Assert.EndsWith("</b>&lt;", raw.Text);

				// Leaving the raw tab must copy its text into Value unchanged.
				Select(form, "Value");
				Assert.Equal(raw.Text, form.Value);

				Select(form, "RawText");
				// An unclosed <b> fails to parse: the status box turns to Error with a non-empty
				// message, and valid markup turns it back to OK.
				raw.Text = "<b>broken";
				Assert.Equal("Status: Error", Field<UltraGroupBox>(form, "ugbStatus").Text);
				Assert.NotEqual("", Field<UltraLabel>(form, "lblStatus").Text);
				raw.Text = "<b>fixed</b>";
				Assert.Equal("Status: OK", Field<UltraGroupBox>(form, "ugbStatus").Text);
				form.Close();
			}
		}

		[Fact]
		public void FontDialog_GivesFontTagAndStyleString()
		{
			using (FontDialog dialog = new FontDialog())
			{
				// The private editors are filled as a user would fill them; InitializeDisplayText
				// then sets the text that FontTag wraps.
				Field<UltraFontNameEditor>(dialog, "ufneName").Value = "Arial";
				Field<UltraComboEditor>(dialog, "cbSize").Text = "14";
				Field<UltraColorPicker>(dialog, "cpForeColor").Color = Color.Red;
				Field<UltraColorPicker>(dialog, "cpBackColor").Color = Color.Yellow;
				Field<UltraCheckEditor>(dialog, "chkBold").Checked = true;
				Call(dialog, "InitializeDisplayText", "text");

				// The style string starts with a space and ends each declaration with a semicolon,
				// and an absolute size such as 14 gains "pt"; in FontTag, face, size and color
				// become attributes and only the remaining declarations stay in style.
				Assert.Equal(" font-family:Arial; font-size:14pt; color:Red; background-color:Yellow; font-weight:bold;", Call(dialog, "GetStyleString"));
				Assert.Equal("<font face=\"Arial\" size=\"14pt\" color=\"Red\" style=\"background-color:Yellow; font-weight:bold;\">text</font>", Get(dialog, "FontTag"));

				// a relative size keeps no unit in the style
				Field<UltraComboEditor>(dialog, "cbSize").Text = "+2";
				Assert.Contains(" font-size:+2;", (string)Call(dialog, "GetStyleString"));
			}
		}

		[Fact]
		public void FontDialog_SupportDialog_ReportsResetAttributesToClear()
		{
			using (FontDialog dialog = new FontDialog())
			{
				// Initialize reads the "style" entry of the settings table; its colour reaches the
				// fore-colour picker, and the result starts out unmodified.
				ISupportDialog support = dialog;
				Hashtable settings = new Hashtable();
				settings["style"] = new StyleInfo("color:Red; font-family:Arial");
				support.Initialize(settings, null);
				Assert.Equal(Color.Red, Field<UltraColorPicker>(dialog, "cpForeColor").Color);
				Assert.Equal(false, support.Result["modified"]);

				// The reset handler is called directly; afterwards the result reports modified and
				// lists the CSS name "color" under clear_style_attributes.
				Call(dialog, "btnResetFontForeColor_Click", dialog, EventArgs.Empty);
				Assert.Equal(true, support.Result["modified"]);
				Assert.Equal(new[] { "color" }, (string[])support.Result["clear_style_attributes"]);
			}
		}

		[Fact]
		public void HyperLinkDialog_GivesAnchorTag_TextFollowsUrlUntilGiven()
		{
			using (HyperLinkDialog dialog = new HyperLinkDialog())
			{
				// Until display text is given, typing a URL copies it into the display-text box,
				// so the anchor's inner text matches the href.
				Field<UltraTextEditor>(dialog, "txtURL").Text = "http://example.com";
				Assert.Equal("http://example.com", Field<UltraTextEditor>(dialog, "txtDisplayText").Text);
				Field<UltraTextEditor>(dialog, "txtToolTipText").Text = "Example";
				// With true passed, the anchor carries href, then the tooltip as title, then the
				// display text.
				Assert.Equal("<a href=\"http://example.com\" title=\"Example\">http://example.com</a>", Call(dialog, "GetHyperlink", true));

				// Once InitializeDisplayText has set "Home", a later URL change no longer
				// overwrites the display text.
				Call(dialog, "InitializeDisplayText", "Home");
				Field<UltraTextEditor>(dialog, "txtURL").Text = "http://example.org";
				Assert.Equal("<a href=\"http://example.org\" title=\"Example\">Home</a>", Call(dialog, "GetHyperlink", true));
			}
		}

		[Fact]
		public void HyperLinkDialog_EmptyUrlAsksBeforeClosing()
		{
			using (HyperLinkDialog dialog = new HyperLinkDialog())
			{
				bool asked = false;
				// The closing handler shows a modal prompt that blocks the call; the timer fires
				// inside that prompt's message loop, answers every other open form with Cancel and
				// records that a prompt appeared.
				Timer timer = new Timer { Interval = 300 };
				timer.Tick += delegate
				{
					// OpenForms is copied first because closing a form while enumerating the live
					// collection would change it in the middle of the loop.
					foreach (Form f in new ArrayList(Application.OpenForms))
						if (f != dialog) { asked = true; f.DialogResult = DialogResult.Cancel; }
				};
				timer.Start();
				dialog.DialogResult = DialogResult.OK;
				CancelEventArgs e = new CancelEventArgs();
				// With an empty URL and DialogResult OK, answering the prompt with Cancel cancels
				// the close and leaves the dialog's result as Cancel.
				Call(dialog, "HyperLinkDialog_Closing", dialog, e);
				timer.Stop();

				Assert.True(asked);
				Assert.True(e.Cancel);
				Assert.Equal(DialogResult.Cancel, dialog.DialogResult);

				// With a URL present, the same call lets the close go ahead.
				Field<UltraTextEditor>(dialog, "txtURL").Text = "http://example.com";
				dialog.DialogResult = DialogResult.OK;
				e = new CancelEventArgs();
				Call(dialog, "HyperLinkDialog_Closing", dialog, e);
				Assert.False(e.Cancel);
			}
		}
	}
}
