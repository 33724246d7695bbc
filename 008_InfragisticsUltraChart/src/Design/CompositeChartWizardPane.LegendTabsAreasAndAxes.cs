/*
 * Builds part of the wizard pane's control tree: two legend-related pages, the chart-area page
 * with its own nested tab control and list, and the axes page with a second nested tab control and
 * list. Each control's layout, caption, font, accessibility text, visibility and tab order are
 * read from a ResourceManager under keys of the form "controlName.Property", while names, most
 * colors and a few editor settings are fixed in code. Controls are nested through
 * Controls.AddRange, UltraTab objects tie tab headers to their page controls, and event handlers
 * are attached to the property grids, list boxes, buttons and legend bounds editor once each
 * control's properties are set. Every statement dereferences an instance field, so all those
 * controls must already be constructed before this method runs.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.Misc;
using Infragistics.UltraChart.Shared.Styles;

namespace Infragistics.UltraChart.Design
{
	public partial class CompositeChartWizardPane : System.Windows.Forms.UserControl
	{
		/// <summary>
		/// Resource keys follow control names, so renaming a control breaks these lookups.
		/// </summary>
		private void InitializeLegendTabsAreasAndAxes()
		{
			// The manager looks up the resources embedded for CompositeChartWizardPane's full type
			// name in that type's assembly, choosing the satellite set for the current UI culture
			// and falling back to the neutral set. Every GetObject and GetString call below goes
			// through this one instance, so a single missing key or wrongly typed value fails at
			// the line that reads it rather than up front.
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(CompositeChartWizardPane));
			// appearance1 is filled with font data further down and then handed to ultraLabel15 as
			// its Appearance; after this method the only reference to it is through that label.
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			// The five UltraTab locals are created up front and wired later: ultraTab1 and
			// ultraTab2 become the tabs of chartAreasTabControl, and ultraTab3 through ultraTab5
			// the tabs of ultraTabControl2. Each one gets its TabPage, Text and ToolTipText before
			// the Tabs.AddRange call that adds it.
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			// appearance2 receives the second set of font keys (those ending in 2) and becomes
			// ultraLabel3's Appearance; keeping it apart from appearance1 lets the two labels
			// carry different fonts from the resource file.
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab5 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			// The (bool) cast unboxes the stored value: if the key is absent GetObject returns
			// null and unboxing null throws NullReferenceException, and a value stored as some
			// other type throws InvalidCastException. The same holds for every value-type read in
			// this method, such as Size, Point, DockStyle, int and float.
			this.ultraLabel1.AutoSize = ((bool)(resources.GetObject("ultraLabel1.AutoSize")));
			// BackColor is set in code to Transparent rather than read from resources, so the
			// label shows its parent's background in every culture; ultraLabel15 and ultraLabel3
			// follow the same pattern.
			this.ultraLabel1.BackColor = System.Drawing.Color.Transparent;
			// Reference-type reads such as Image, Font and string pass a null through unchanged,
			// so a missing or null background image just leaves the property null here, unlike the
			// value-type reads that throw.
			this.ultraLabel1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("ultraLabel1.BackgroundImage")));
			// Dock is read per control from resources, so how this label takes up space in its
			// parent can differ between cultures without any code change.
			this.ultraLabel1.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("ultraLabel1.Dock")));
			this.ultraLabel1.Enabled = ((bool)(resources.GetObject("ultraLabel1.Enabled")));
			this.ultraLabel1.Font = ((System.Drawing.Font)(resources.GetObject("ultraLabel1.Font")));
			this.ultraLabel1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraLabel1.ImeMode")));
			this.ultraLabel1.Location = ((System.Drawing.Point)(resources.GetObject("ultraLabel1.Location")));
			// Name is a literal rather than a resource, so it stays the same in every culture; the
			// resource keys in this block share this same text as their prefix, which ties the
			// literal and the keys together.
			this.ultraLabel1.Name = "ultraLabel1";
			// RightToLeft comes from resources so a right-to-left culture can mirror the label's
			// text without a separate code path.
			this.ultraLabel1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraLabel1.RightToLeft")));
			this.ultraLabel1.Size = ((System.Drawing.Size)(resources.GetObject("ultraLabel1.Size")));
			// TabIndex is unboxed as int and sets the keyboard order among the label's siblings;
			// because it comes from resources, tab order can also vary by culture.
			this.ultraLabel1.TabIndex = ((int)(resources.GetObject("ultraLabel1.TabIndex")));
			// GetString returns the localized caption, returns null when the key is absent, and
			// throws InvalidOperationException if the stored value is not a string.
			this.ultraLabel1.Text = resources.GetString("ultraLabel1.Text");
			this.ultraLabel1.Visible = ((bool)(resources.GetObject("ultraLabel1.Visible")));
			// 
			// ultraTabPageControl12
			// 
			this.ultraTabPageControl12.AccessibleDescription = ((string)(resources.GetObject("ultraTabPageControl12.AccessibleDescription")));
			// AccessibleName and AccessibleDescription are what screen readers announce for the
			// page; both are read as strings, so a null from the resource file leaves them unset.
			this.ultraTabPageControl12.AccessibleName = ((string)(resources.GetObject("ultraTabPageControl12.AccessibleName")));
			// AutoScroll, AutoScrollMargin and AutoScrollMinSize together decide whether the page
			// shows scroll bars when its child does not fit; all three are resource values, so a
			// larger localized layout can turn scrolling on.
			this.ultraTabPageControl12.AutoScroll = ((bool)(resources.GetObject("ultraTabPageControl12.AutoScroll")));
			this.ultraTabPageControl12.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl12.AutoScrollMargin")));
			this.ultraTabPageControl12.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl12.AutoScrollMinSize")));
			// The property grid becomes the only child of this tab page; its Dock and Anchor
			// values, read further down, decide whether it fills the page or keeps fixed edges.
			this.ultraTabPageControl12.Controls.AddRange(new System.Windows.Forms.Control[] {
																								 this.chartLayerChartTypeAppearancePropertyGrid});
			this.ultraTabPageControl12.Enabled = ((bool)(resources.GetObject("ultraTabPageControl12.Enabled")));
			this.ultraTabPageControl12.Font = ((System.Drawing.Font)(resources.GetObject("ultraTabPageControl12.Font")));
			this.ultraTabPageControl12.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabPageControl12.ImeMode")));
			this.ultraTabPageControl12.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabPageControl12.Location")));
			this.ultraTabPageControl12.Name = "ultraTabPageControl12";
			this.ultraTabPageControl12.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabPageControl12.RightToLeft")));
			// Size and Location are both resource values, so a culture with longer captions can be
			// given a bigger page without touching this code.
			this.ultraTabPageControl12.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl12.Size")));
			// 
			// chartLayerChartTypeAppearancePropertyGrid
			// 
			this.chartLayerChartTypeAppearancePropertyGrid.AccessibleDescription = ((string)(resources.GetObject("chartLayerChartTypeAppearancePropertyGrid.AccessibleDescription")));
			this.chartLayerChartTypeAppearancePropertyGrid.AccessibleName = ((string)(resources.GetObject("chartLayerChartTypeAppearancePropertyGrid.AccessibleName")));
			// Anchor is unboxed as an AnchorStyles flag set, keeping chosen edges at a fixed
			// distance from the page's edges when it resizes; it only has an effect when Dock is
			// None.
			this.chartLayerChartTypeAppearancePropertyGrid.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("chartLayerChartTypeAppearancePropertyGrid.Anchor")));
			this.chartLayerChartTypeAppearancePropertyGrid.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("chartLayerChartTypeAppearancePropertyGrid.BackgroundImage")));
			// The grid's colors (CommandsBackColor, LineColor, ViewBackColor, ViewForeColor) are
			// fixed to system colors in code, so they follow the Windows color scheme rather than
			// the resource file.
			this.chartLayerChartTypeAppearancePropertyGrid.CommandsBackColor = System.Drawing.SystemColors.Window;
			// CommandsVisibleIfAvailable lets the grid show its commands pane when the selected
			// object offers designer verbs, and LargeButtons false keeps its toolbar buttons at
			// the small size.
			this.chartLayerChartTypeAppearancePropertyGrid.CommandsVisibleIfAvailable = true;
			this.chartLayerChartTypeAppearancePropertyGrid.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("chartLayerChartTypeAppearancePropertyGrid.Dock")));
			this.chartLayerChartTypeAppearancePropertyGrid.Enabled = ((bool)(resources.GetObject("chartLayerChartTypeAppearancePropertyGrid.Enabled")));
			this.chartLayerChartTypeAppearancePropertyGrid.Font = ((System.Drawing.Font)(resources.GetObject("chartLayerChartTypeAppearancePropertyGrid.Font")));
			// HelpVisible, which shows or hides the description pane under the grid, is read from
			// resources and so may differ between cultures.
			this.chartLayerChartTypeAppearancePropertyGrid.HelpVisible = ((bool)(resources.GetObject("chartLayerChartTypeAppearancePropertyGrid.HelpVisible")));
			this.chartLayerChartTypeAppearancePropertyGrid.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("chartLayerChartTypeAppearancePropertyGrid.ImeMode")));
			this.chartLayerChartTypeAppearancePropertyGrid.LargeButtons = false;
			this.chartLayerChartTypeAppearancePropertyGrid.LineColor = System.Drawing.SystemColors.ScrollBar;
			this.chartLayerChartTypeAppearancePropertyGrid.Location = ((System.Drawing.Point)(resources.GetObject("chartLayerChartTypeAppearancePropertyGrid.Location")));
			this.chartLayerChartTypeAppearancePropertyGrid.Name = "chartLayerChartTypeAppearancePropertyGrid";
			this.chartLayerChartTypeAppearancePropertyGrid.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("chartLayerChartTypeAppearancePropertyGrid.RightToLeft")));
			this.chartLayerChartTypeAppearancePropertyGrid.Size = ((System.Drawing.Size)(resources.GetObject("chartLayerChartTypeAppearancePropertyGrid.Size")));
			this.chartLayerChartTypeAppearancePropertyGrid.TabIndex = ((int)(resources.GetObject("chartLayerChartTypeAppearancePropertyGrid.TabIndex")));
			this.chartLayerChartTypeAppearancePropertyGrid.Text = resources.GetString("chartLayerChartTypeAppearancePropertyGrid.Text");
			this.chartLayerChartTypeAppearancePropertyGrid.ViewBackColor = System.Drawing.SystemColors.Window;
			this.chartLayerChartTypeAppearancePropertyGrid.ViewForeColor = System.Drawing.SystemColors.WindowText;
			this.chartLayerChartTypeAppearancePropertyGrid.Visible = ((bool)(resources.GetObject("chartLayerChartTypeAppearancePropertyGrid.Visible")));
			// The same propertyGrids_PropertyValueChanged method is attached to
			// legendPEPropertyGrid further down, so that one handler serves edits from both grids
			// and any change to it affects both. Subscribing after every property is set means
			// none of the assignments above reach it.
			this.chartLayerChartTypeAppearancePropertyGrid.PropertyValueChanged += new PropertyValueChangedEventHandler(this.propertyGrids_PropertyValueChanged);
			// 
			// ultraTabPageControl17
			// 
			this.ultraTabPageControl17.AccessibleDescription = ((string)(resources.GetObject("ultraTabPageControl17.AccessibleDescription")));
			this.ultraTabPageControl17.AccessibleName = ((string)(resources.GetObject("ultraTabPageControl17.AccessibleName")));
			this.ultraTabPageControl17.AutoScroll = ((bool)(resources.GetObject("ultraTabPageControl17.AutoScroll")));
			this.ultraTabPageControl17.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl17.AutoScrollMargin")));
			this.ultraTabPageControl17.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl17.AutoScrollMinSize")));
			// The array puts the list box before its label. WinForms applies docking from the last
			// control in a Controls collection to the first, so if these two are docked, swapping
			// them changes which one claims its edge first and which gets the space left over.
			this.ultraTabPageControl17.Controls.AddRange(new System.Windows.Forms.Control[] {
																								this.legendChartLayersListBox,
																								this.ultraLabel15});
			this.ultraTabPageControl17.Enabled = ((bool)(resources.GetObject("ultraTabPageControl17.Enabled")));
			this.ultraTabPageControl17.Font = ((System.Drawing.Font)(resources.GetObject("ultraTabPageControl17.Font")));
			this.ultraTabPageControl17.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabPageControl17.ImeMode")));
			this.ultraTabPageControl17.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabPageControl17.Location")));
			this.ultraTabPageControl17.Name = "ultraTabPageControl17";
			this.ultraTabPageControl17.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabPageControl17.RightToLeft")));
			// ultraTabPageControl17 takes its size from resources like the other pages; the list
			// box and label inside it size themselves against it through their own Dock and Anchor
			// values.
			this.ultraTabPageControl17.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl17.Size")));
			// 
			// legendChartLayersListBox
			// 
			this.legendChartLayersListBox.AccessibleDescription = ((string)(resources.GetObject("legendChartLayersListBox.AccessibleDescription")));
			this.legendChartLayersListBox.AccessibleName = ((string)(resources.GetObject("legendChartLayersListBox.AccessibleName")));
			this.legendChartLayersListBox.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("legendChartLayersListBox.Anchor")));
			// legendChartLayersListBox reads AutoScroll and its margins like a container control,
			// so when its items outgrow its area it can show scroll bars.
			this.legendChartLayersListBox.AutoScroll = ((bool)(resources.GetObject("legendChartLayersListBox.AutoScroll")));
			this.legendChartLayersListBox.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("legendChartLayersListBox.AutoScrollMargin")));
			this.legendChartLayersListBox.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("legendChartLayersListBox.AutoScrollMinSize")));
			// The list's background is fixed in code to the system window color, matching the
			// property grids' view background.
			this.legendChartLayersListBox.BackColor = System.Drawing.SystemColors.Window;
			this.legendChartLayersListBox.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("legendChartLayersListBox.BackgroundImage")));
			this.legendChartLayersListBox.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("legendChartLayersListBox.Dock")));
			this.legendChartLayersListBox.Enabled = ((bool)(resources.GetObject("legendChartLayersListBox.Enabled")));
			this.legendChartLayersListBox.Font = ((System.Drawing.Font)(resources.GetObject("legendChartLayersListBox.Font")));
			this.legendChartLayersListBox.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("legendChartLayersListBox.ImeMode")));
			this.legendChartLayersListBox.Location = ((System.Drawing.Point)(resources.GetObject("legendChartLayersListBox.Location")));
			this.legendChartLayersListBox.Name = "legendChartLayersListBox";
			this.legendChartLayersListBox.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("legendChartLayersListBox.RightToLeft")));
			this.legendChartLayersListBox.Size = ((System.Drawing.Size)(resources.GetObject("legendChartLayersListBox.Size")));
			this.legendChartLayersListBox.TabIndex = ((int)(resources.GetObject("legendChartLayersListBox.TabIndex")));
			this.legendChartLayersListBox.Visible = ((bool)(resources.GetObject("legendChartLayersListBox.Visible")));
			// listBoxes_SelectedIndexChanged is the same handler given to chartAreasListBox and
			// axesListBox further down, so a selection change in any of the three lists runs one
			// method. It is attached only after this list's setup, so nothing set above raises it.
			this.legendChartLayersListBox.SelectedIndexChanged += new System.EventHandler(this.listBoxes_SelectedIndexChanged);
			// 
			// ultraLabel15
			// 
			this.ultraLabel15.AccessibleDescription = ((string)(resources.GetObject("ultraLabel15.AccessibleDescription")));
			this.ultraLabel15.AccessibleName = ((string)(resources.GetObject("ultraLabel15.AccessibleName")));
			this.ultraLabel15.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("ultraLabel15.Anchor")));
			// The label's font is spread over six keys with the "resource." prefix and suffix 1;
			// Bold, Italic, Strikeout and Underline are read as strings with GetString rather than
			// as booleans, so the resource file holds their text form.
			appearance1.FontData.BoldAsString = resources.GetString("resource.BoldAsString1");
			appearance1.FontData.ItalicAsString = resources.GetString("resource.ItalicAsString1");
			appearance1.FontData.Name = resources.GetString("resource.Name1");
			// SizeInPoints is unboxed to float, so the stored value must be a Single; a Double or
			// Decimal under this key throws InvalidCastException even if the number would fit, for
			// example a size of 8.25 stored as a double.
			appearance1.FontData.SizeInPoints = ((float)(resources.GetObject("resource.SizeInPoints1")));
			appearance1.FontData.StrikeoutAsString = resources.GetString("resource.StrikeoutAsString1");
			appearance1.FontData.UnderlineAsString = resources.GetString("resource.UnderlineAsString1");
			// The Appearance is assigned only after all its FontData members are set, so the label
			// receives the complete font settings in one assignment.
			this.ultraLabel15.Appearance = appearance1;
			this.ultraLabel15.AutoSize = ((bool)(resources.GetObject("ultraLabel15.AutoSize")));
			this.ultraLabel15.BackColor = System.Drawing.Color.Transparent;
			this.ultraLabel15.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("ultraLabel15.BackgroundImage")));
			this.ultraLabel15.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("ultraLabel15.Dock")));
			this.ultraLabel15.Enabled = ((bool)(resources.GetObject("ultraLabel15.Enabled")));
			// The label also gets a plain Font from resources alongside the Appearance font data
			// above; both are set, and the label control decides how they combine.
			this.ultraLabel15.Font = ((System.Drawing.Font)(resources.GetObject("ultraLabel15.Font")));
			this.ultraLabel15.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraLabel15.ImeMode")));
			this.ultraLabel15.Location = ((System.Drawing.Point)(resources.GetObject("ultraLabel15.Location")));
			this.ultraLabel15.Name = "ultraLabel15";
			this.ultraLabel15.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraLabel15.RightToLeft")));
			this.ultraLabel15.Size = ((System.Drawing.Size)(resources.GetObject("ultraLabel15.Size")));
			this.ultraLabel15.TabIndex = ((int)(resources.GetObject("ultraLabel15.TabIndex")));
			this.ultraLabel15.Text = resources.GetString("ultraLabel15.Text");
			this.ultraLabel15.Visible = ((bool)(resources.GetObject("ultraLabel15.Visible")));
			// 
			// ultraTabPageControl16
			// 
			this.ultraTabPageControl16.AccessibleDescription = ((string)(resources.GetObject("ultraTabPageControl16.AccessibleDescription")));
			this.ultraTabPageControl16.AccessibleName = ((string)(resources.GetObject("ultraTabPageControl16.AccessibleName")));
			this.ultraTabPageControl16.AutoScroll = ((bool)(resources.GetObject("ultraTabPageControl16.AutoScroll")));
			this.ultraTabPageControl16.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl16.AutoScrollMargin")));
			this.ultraTabPageControl16.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl16.AutoScrollMinSize")));
			// legendBoundsEditor is the only child of ultraTabPageControl16, sized within it by
			// its resource Dock and Anchor.
			this.ultraTabPageControl16.Controls.AddRange(new System.Windows.Forms.Control[] {
																								 this.legendBoundsEditor});
			this.ultraTabPageControl16.Enabled = ((bool)(resources.GetObject("ultraTabPageControl16.Enabled")));
			this.ultraTabPageControl16.Font = ((System.Drawing.Font)(resources.GetObject("ultraTabPageControl16.Font")));
			this.ultraTabPageControl16.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabPageControl16.ImeMode")));
			this.ultraTabPageControl16.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabPageControl16.Location")));
			this.ultraTabPageControl16.Name = "ultraTabPageControl16";
			this.ultraTabPageControl16.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabPageControl16.RightToLeft")));
			this.ultraTabPageControl16.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl16.Size")));
			// 
			// legendBoundsEditor
			// 
			this.legendBoundsEditor.AccessibleDescription = ((string)(resources.GetObject("legendBoundsEditor.AccessibleDescription")));
			this.legendBoundsEditor.AccessibleName = ((string)(resources.GetObject("legendBoundsEditor.AccessibleName")));
			this.legendBoundsEditor.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("legendBoundsEditor.Anchor")));
			this.legendBoundsEditor.AutoScroll = ((bool)(resources.GetObject("legendBoundsEditor.AutoScroll")));
			this.legendBoundsEditor.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("legendBoundsEditor.AutoScrollMargin")));
			this.legendBoundsEditor.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("legendBoundsEditor.AutoScrollMinSize")));
			this.legendBoundsEditor.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("legendBoundsEditor.BackgroundImage")));
			// BoundsMeasureType is set in code to Percentage, not read from resources, so this
			// setting is the same in every culture.
			this.legendBoundsEditor.BoundsMeasureType = Infragistics.UltraChart.Shared.Styles.MeasureType.Percentage;
			this.legendBoundsEditor.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("legendBoundsEditor.Dock")));
			this.legendBoundsEditor.Enabled = ((bool)(resources.GetObject("legendBoundsEditor.Enabled")));
			this.legendBoundsEditor.Font = ((System.Drawing.Font)(resources.GetObject("legendBoundsEditor.Font")));
			this.legendBoundsEditor.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("legendBoundsEditor.ImeMode")));
			this.legendBoundsEditor.Location = ((System.Drawing.Point)(resources.GetObject("legendBoundsEditor.Location")));
			this.legendBoundsEditor.Name = "legendBoundsEditor";
			this.legendBoundsEditor.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("legendBoundsEditor.RightToLeft")));
			// SelectedBounds starts as an empty rectangle at the origin, (0, 0, 0, 0).
			// ValueChanged is attached four lines below, so neither this assignment nor the
			// measure type above can call legendBoundsEditor_ValueChanged during setup; moving the
			// subscription above them could.
			this.legendBoundsEditor.SelectedBounds = new System.Drawing.Rectangle(0, 0, 0, 0);
			this.legendBoundsEditor.Size = ((System.Drawing.Size)(resources.GetObject("legendBoundsEditor.Size")));
			this.legendBoundsEditor.TabIndex = ((int)(resources.GetObject("legendBoundsEditor.TabIndex")));
			this.legendBoundsEditor.Visible = ((bool)(resources.GetObject("legendBoundsEditor.Visible")));
			// Unlike the grids and list boxes, this editor has a handler of its own rather than a
			// shared one.
			this.legendBoundsEditor.ValueChanged += new System.EventHandler(this.legendBoundsEditor_ValueChanged);
			// 
			// ultraTabPageControl18
			// 
			this.ultraTabPageControl18.AccessibleDescription = ((string)(resources.GetObject("ultraTabPageControl18.AccessibleDescription")));
			this.ultraTabPageControl18.AccessibleName = ((string)(resources.GetObject("ultraTabPageControl18.AccessibleName")));
			this.ultraTabPageControl18.AutoScroll = ((bool)(resources.GetObject("ultraTabPageControl18.AutoScroll")));
			this.ultraTabPageControl18.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl18.AutoScrollMargin")));
			this.ultraTabPageControl18.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl18.AutoScrollMinSize")));
			// legendPEPropertyGrid is the only child of ultraTabPageControl18, set up the same way
			// as the chart-layer grid on ultraTabPageControl12.
			this.ultraTabPageControl18.Controls.AddRange(new System.Windows.Forms.Control[] {
																								 this.legendPEPropertyGrid});
			this.ultraTabPageControl18.Enabled = ((bool)(resources.GetObject("ultraTabPageControl18.Enabled")));
			this.ultraTabPageControl18.Font = ((System.Drawing.Font)(resources.GetObject("ultraTabPageControl18.Font")));
			this.ultraTabPageControl18.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabPageControl18.ImeMode")));
			this.ultraTabPageControl18.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabPageControl18.Location")));
			this.ultraTabPageControl18.Name = "ultraTabPageControl18";
			this.ultraTabPageControl18.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabPageControl18.RightToLeft")));
			this.ultraTabPageControl18.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl18.Size")));
			// 
			// legendPEPropertyGrid
			// 
			this.legendPEPropertyGrid.AccessibleDescription = ((string)(resources.GetObject("legendPEPropertyGrid.AccessibleDescription")));
			this.legendPEPropertyGrid.AccessibleName = ((string)(resources.GetObject("legendPEPropertyGrid.AccessibleName")));
			this.legendPEPropertyGrid.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("legendPEPropertyGrid.Anchor")));
			this.legendPEPropertyGrid.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("legendPEPropertyGrid.BackgroundImage")));
			// Its colors are fixed to the same system colors as
			// chartLayerChartTypeAppearancePropertyGrid, so the two grids look the same under any
			// theme.
			this.legendPEPropertyGrid.CommandsBackColor = System.Drawing.SystemColors.Window;
			this.legendPEPropertyGrid.CommandsVisibleIfAvailable = true;
			this.legendPEPropertyGrid.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("legendPEPropertyGrid.Dock")));
			this.legendPEPropertyGrid.Enabled = ((bool)(resources.GetObject("legendPEPropertyGrid.Enabled")));
			this.legendPEPropertyGrid.Font = ((System.Drawing.Font)(resources.GetObject("legendPEPropertyGrid.Font")));
			this.legendPEPropertyGrid.HelpVisible = ((bool)(resources.GetObject("legendPEPropertyGrid.HelpVisible")));
			this.legendPEPropertyGrid.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("legendPEPropertyGrid.ImeMode")));
			this.legendPEPropertyGrid.LargeButtons = false;
			this.legendPEPropertyGrid.LineColor = System.Drawing.SystemColors.ScrollBar;
			this.legendPEPropertyGrid.Location = ((System.Drawing.Point)(resources.GetObject("legendPEPropertyGrid.Location")));
			this.legendPEPropertyGrid.Name = "legendPEPropertyGrid";
			this.legendPEPropertyGrid.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("legendPEPropertyGrid.RightToLeft")));
			this.legendPEPropertyGrid.Size = ((System.Drawing.Size)(resources.GetObject("legendPEPropertyGrid.Size")));
			this.legendPEPropertyGrid.TabIndex = ((int)(resources.GetObject("legendPEPropertyGrid.TabIndex")));
			this.legendPEPropertyGrid.Text = resources.GetString("legendPEPropertyGrid.Text");
			this.legendPEPropertyGrid.ViewBackColor = System.Drawing.SystemColors.Window;
			this.legendPEPropertyGrid.ViewForeColor = System.Drawing.SystemColors.WindowText;
			this.legendPEPropertyGrid.Visible = ((bool)(resources.GetObject("legendPEPropertyGrid.Visible")));
			// Second subscriber to the shared grid handler, again attached only after every
			// property of this grid has been set.
			this.legendPEPropertyGrid.PropertyValueChanged += new PropertyValueChangedEventHandler(this.propertyGrids_PropertyValueChanged);
			// 
			// ultraTabPageControl1
			// 
			this.ultraTabPageControl1.AccessibleDescription = ((string)(resources.GetObject("ultraTabPageControl1.AccessibleDescription")));
			this.ultraTabPageControl1.AccessibleName = ((string)(resources.GetObject("ultraTabPageControl1.AccessibleName")));
			this.ultraTabPageControl1.AutoScroll = ((bool)(resources.GetObject("ultraTabPageControl1.AutoScroll")));
			this.ultraTabPageControl1.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl1.AutoScrollMargin")));
			this.ultraTabPageControl1.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl1.AutoScrollMinSize")));
			// ultraTabPageControl1 gets four children: the nested chart-area tab control, the
			// group box with the area list and buttons, a label, and chartPanel. Their order in
			// this array is their order in the page's Controls collection, which also fixes their
			// docking order and z-order.
			this.ultraTabPageControl1.Controls.AddRange(new System.Windows.Forms.Control[] {
																								this.chartAreasTabControl,
																								this.groupBox1,
																								this.ultraLabel3,
																								this.chartPanel});
			this.ultraTabPageControl1.Enabled = ((bool)(resources.GetObject("ultraTabPageControl1.Enabled")));
			this.ultraTabPageControl1.Font = ((System.Drawing.Font)(resources.GetObject("ultraTabPageControl1.Font")));
			this.ultraTabPageControl1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabPageControl1.ImeMode")));
			this.ultraTabPageControl1.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabPageControl1.Location")));
			this.ultraTabPageControl1.Name = "ultraTabPageControl1";
			this.ultraTabPageControl1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabPageControl1.RightToLeft")));
			this.ultraTabPageControl1.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl1.Size")));
			// 
			// chartAreasTabControl
			// 
			this.chartAreasTabControl.AccessibleDescription = ((string)(resources.GetObject("chartAreasTabControl.AccessibleDescription")));
			this.chartAreasTabControl.AccessibleName = ((string)(resources.GetObject("chartAreasTabControl.AccessibleName")));
			this.chartAreasTabControl.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("chartAreasTabControl.Anchor")));
			// The nested tab control's background is fixed to the system window color rather than
			// read from resources.
			this.chartAreasTabControl.BackColor = System.Drawing.SystemColors.Window;
			this.chartAreasTabControl.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("chartAreasTabControl.BackgroundImage")));
			// The tab control hosts its shared page and both tab pages as its own children;
			// ultraTab1 and ultraTab2 below point at ultraTabPageControl9 and
			// ultraTabPageControl10 from this same set.
			this.chartAreasTabControl.Controls.AddRange(new System.Windows.Forms.Control[] {
																							   this.ultraTabSharedControlsPage2,
																							   this.ultraTabPageControl9,
																							   this.ultraTabPageControl10});
			this.chartAreasTabControl.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("chartAreasTabControl.Dock")));
			this.chartAreasTabControl.Enabled = ((bool)(resources.GetObject("chartAreasTabControl.Enabled")));
			this.chartAreasTabControl.Font = ((System.Drawing.Font)(resources.GetObject("chartAreasTabControl.Font")));
			this.chartAreasTabControl.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("chartAreasTabControl.ImeMode")));
			this.chartAreasTabControl.Location = ((System.Drawing.Point)(resources.GetObject("chartAreasTabControl.Location")));
			this.chartAreasTabControl.Name = "chartAreasTabControl";
			this.chartAreasTabControl.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("chartAreasTabControl.RightToLeft")));
			// SharedControlsPage names ultraTabSharedControlsPage2, the page whose controls
			// UltraTabControl shows under every tab; it is the same object added to Controls
			// above, so the two references must name the same page.
			this.chartAreasTabControl.SharedControlsPage = this.ultraTabSharedControlsPage2;
			this.chartAreasTabControl.Size = ((System.Drawing.Size)(resources.GetObject("chartAreasTabControl.Size")));
			this.chartAreasTabControl.TabIndex = ((int)(resources.GetObject("chartAreasTabControl.TabIndex")));
			// Each tab is bound to its page before Tabs.AddRange: ultraTab1 shows
			// ultraTabPageControl9 and ultraTab2 shows ultraTabPageControl10. Their captions and
			// tooltips are keyed by the local variable names, so renaming a local also changes
			// which resources are read.
			ultraTab1.TabPage = this.ultraTabPageControl9;
			ultraTab1.Text = resources.GetString("ultraTab1.Text");
			ultraTab1.ToolTipText = resources.GetString("ultraTab1.ToolTipText");
			ultraTab2.TabPage = this.ultraTabPageControl10;
			ultraTab2.Text = resources.GetString("ultraTab2.Text");
			ultraTab2.ToolTipText = resources.GetString("ultraTab2.ToolTipText");
			// The array order gives the tabs their positions in the Tabs collection: ultraTab1 at
			// index 0 and ultraTab2 at index 1.
			this.chartAreasTabControl.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
																										   ultraTab1,
																										   ultraTab2});
			this.chartAreasTabControl.Visible = ((bool)(resources.GetObject("chartAreasTabControl.Visible")));
			// 
			// ultraTabSharedControlsPage2
			// 
			this.ultraTabSharedControlsPage2.AccessibleDescription = ((string)(resources.GetObject("ultraTabSharedControlsPage2.AccessibleDescription")));
			this.ultraTabSharedControlsPage2.AccessibleName = ((string)(resources.GetObject("ultraTabSharedControlsPage2.AccessibleName")));
			this.ultraTabSharedControlsPage2.AutoScroll = ((bool)(resources.GetObject("ultraTabSharedControlsPage2.AutoScroll")));
			this.ultraTabSharedControlsPage2.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("ultraTabSharedControlsPage2.AutoScrollMargin")));
			this.ultraTabSharedControlsPage2.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("ultraTabSharedControlsPage2.AutoScrollMinSize")));
			// The shared page reads layout, font and accessibility values like the other pages but
			// no TabIndex or Visible, and no children are added to it in this method.
			this.ultraTabSharedControlsPage2.Font = ((System.Drawing.Font)(resources.GetObject("ultraTabSharedControlsPage2.Font")));
			this.ultraTabSharedControlsPage2.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabSharedControlsPage2.ImeMode")));
			this.ultraTabSharedControlsPage2.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabSharedControlsPage2.Location")));
			this.ultraTabSharedControlsPage2.Name = "ultraTabSharedControlsPage2";
			this.ultraTabSharedControlsPage2.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabSharedControlsPage2.RightToLeft")));
			this.ultraTabSharedControlsPage2.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabSharedControlsPage2.Size")));
			// 
			// groupBox1
			// 
			this.groupBox1.AccessibleDescription = ((string)(resources.GetObject("groupBox1.AccessibleDescription")));
			this.groupBox1.AccessibleName = ((string)(resources.GetObject("groupBox1.AccessibleName")));
			this.groupBox1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("groupBox1.Anchor")));
			this.groupBox1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("groupBox1.BackgroundImage")));
			// groupBox1 holds the chart-area list and panel1, which carries the add and remove
			// buttons; with docking, panel1, being last, is docked before the list.
			this.groupBox1.Controls.AddRange(new System.Windows.Forms.Control[] {
																					this.chartAreasListBox,
																					this.panel1});
			this.groupBox1.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("groupBox1.Dock")));
			this.groupBox1.Enabled = ((bool)(resources.GetObject("groupBox1.Enabled")));
			this.groupBox1.Font = ((System.Drawing.Font)(resources.GetObject("groupBox1.Font")));
			this.groupBox1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("groupBox1.ImeMode")));
			this.groupBox1.Location = ((System.Drawing.Point)(resources.GetObject("groupBox1.Location")));
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("groupBox1.RightToLeft")));
			this.groupBox1.Size = ((System.Drawing.Size)(resources.GetObject("groupBox1.Size")));
			this.groupBox1.TabIndex = ((int)(resources.GetObject("groupBox1.TabIndex")));
			// TabStop false keeps the group box itself out of the tab order, so keyboard focus
			// moves straight to the list and buttons inside it.
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = resources.GetString("groupBox1.Text");
			this.groupBox1.Visible = ((bool)(resources.GetObject("groupBox1.Visible")));
			// 
			// chartAreasListBox
			// 
			this.chartAreasListBox.AccessibleDescription = ((string)(resources.GetObject("chartAreasListBox.AccessibleDescription")));
			this.chartAreasListBox.AccessibleName = ((string)(resources.GetObject("chartAreasListBox.AccessibleName")));
			this.chartAreasListBox.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("chartAreasListBox.Anchor")));
			this.chartAreasListBox.AutoScroll = ((bool)(resources.GetObject("chartAreasListBox.AutoScroll")));
			this.chartAreasListBox.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("chartAreasListBox.AutoScrollMargin")));
			this.chartAreasListBox.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("chartAreasListBox.AutoScrollMinSize")));
			this.chartAreasListBox.BackColor = System.Drawing.SystemColors.Window;
			this.chartAreasListBox.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("chartAreasListBox.BackgroundImage")));
			this.chartAreasListBox.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("chartAreasListBox.Dock")));
			this.chartAreasListBox.Enabled = ((bool)(resources.GetObject("chartAreasListBox.Enabled")));
			this.chartAreasListBox.Font = ((System.Drawing.Font)(resources.GetObject("chartAreasListBox.Font")));
			this.chartAreasListBox.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("chartAreasListBox.ImeMode")));
			this.chartAreasListBox.Location = ((System.Drawing.Point)(resources.GetObject("chartAreasListBox.Location")));
			this.chartAreasListBox.Name = "chartAreasListBox";
			this.chartAreasListBox.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("chartAreasListBox.RightToLeft")));
			this.chartAreasListBox.Size = ((System.Drawing.Size)(resources.GetObject("chartAreasListBox.Size")));
			this.chartAreasListBox.TabIndex = ((int)(resources.GetObject("chartAreasListBox.TabIndex")));
			this.chartAreasListBox.Visible = ((bool)(resources.GetObject("chartAreasListBox.Visible")));
			// chartAreasListBox is the second list feeding listBoxes_SelectedIndexChanged, again
			// attached after all its properties are set.
			this.chartAreasListBox.SelectedIndexChanged += new System.EventHandler(this.listBoxes_SelectedIndexChanged);
			// 
			// panel1
			// 
			this.panel1.AccessibleDescription = ((string)(resources.GetObject("panel1.AccessibleDescription")));
			this.panel1.AccessibleName = ((string)(resources.GetObject("panel1.AccessibleName")));
			this.panel1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("panel1.Anchor")));
			this.panel1.AutoScroll = ((bool)(resources.GetObject("panel1.AutoScroll")));
			this.panel1.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("panel1.AutoScrollMargin")));
			this.panel1.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("panel1.AutoScrollMinSize")));
			this.panel1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("panel1.BackgroundImage")));
			// panel1 holds the remove button before the add button; as with the other arrays, the
			// later control is docked first if both are docked.
			this.panel1.Controls.AddRange(new System.Windows.Forms.Control[] {
																				 this.removeChartAreaButton,
																				 this.addChartAreaButton});
			this.panel1.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("panel1.Dock")));
			this.panel1.Enabled = ((bool)(resources.GetObject("panel1.Enabled")));
			this.panel1.Font = ((System.Drawing.Font)(resources.GetObject("panel1.Font")));
			this.panel1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("panel1.ImeMode")));
			this.panel1.Location = ((System.Drawing.Point)(resources.GetObject("panel1.Location")));
			this.panel1.Name = "panel1";
			this.panel1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("panel1.RightToLeft")));
			this.panel1.Size = ((System.Drawing.Size)(resources.GetObject("panel1.Size")));
			this.panel1.TabIndex = ((int)(resources.GetObject("panel1.TabIndex")));
			this.panel1.Text = resources.GetString("panel1.Text");
			this.panel1.Visible = ((bool)(resources.GetObject("panel1.Visible")));
			// 
			// removeChartAreaButton
			// 
			this.removeChartAreaButton.AccessibleDescription = ((string)(resources.GetObject("removeChartAreaButton.AccessibleDescription")));
			this.removeChartAreaButton.AccessibleName = ((string)(resources.GetObject("removeChartAreaButton.AccessibleName")));
			this.removeChartAreaButton.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("removeChartAreaButton.Anchor")));
			this.removeChartAreaButton.AutoSize = ((bool)(resources.GetObject("removeChartAreaButton.AutoSize")));
			this.removeChartAreaButton.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("removeChartAreaButton.BackgroundImage")));
			this.removeChartAreaButton.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("removeChartAreaButton.Dock")));
			// Enabled is read from resources, so whether the remove button can be clicked right
			// after setup depends on the resource value, not on how many chart areas exist.
			this.removeChartAreaButton.Enabled = ((bool)(resources.GetObject("removeChartAreaButton.Enabled")));
			this.removeChartAreaButton.Font = ((System.Drawing.Font)(resources.GetObject("removeChartAreaButton.Font")));
			this.removeChartAreaButton.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("removeChartAreaButton.ImeMode")));
			this.removeChartAreaButton.Location = ((System.Drawing.Point)(resources.GetObject("removeChartAreaButton.Location")));
			this.removeChartAreaButton.Name = "removeChartAreaButton";
			this.removeChartAreaButton.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("removeChartAreaButton.RightToLeft")));
			this.removeChartAreaButton.Size = ((System.Drawing.Size)(resources.GetObject("removeChartAreaButton.Size")));
			this.removeChartAreaButton.TabIndex = ((int)(resources.GetObject("removeChartAreaButton.TabIndex")));
			this.removeChartAreaButton.Text = resources.GetString("removeChartAreaButton.Text");
			this.removeChartAreaButton.Visible = ((bool)(resources.GetObject("removeChartAreaButton.Visible")));
			// The remove button's Click goes to removeButtons_Click, attached as the last step of
			// this button's setup.
			this.removeChartAreaButton.Click += new System.EventHandler(this.removeButtons_Click);
			// 
			// addChartAreaButton
			// 
			this.addChartAreaButton.AccessibleDescription = ((string)(resources.GetObject("addChartAreaButton.AccessibleDescription")));
			this.addChartAreaButton.AccessibleName = ((string)(resources.GetObject("addChartAreaButton.AccessibleName")));
			this.addChartAreaButton.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("addChartAreaButton.Anchor")));
			this.addChartAreaButton.AutoSize = ((bool)(resources.GetObject("addChartAreaButton.AutoSize")));
			this.addChartAreaButton.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("addChartAreaButton.BackgroundImage")));
			this.addChartAreaButton.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("addChartAreaButton.Dock")));
			this.addChartAreaButton.Enabled = ((bool)(resources.GetObject("addChartAreaButton.Enabled")));
			this.addChartAreaButton.Font = ((System.Drawing.Font)(resources.GetObject("addChartAreaButton.Font")));
			this.addChartAreaButton.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("addChartAreaButton.ImeMode")));
			this.addChartAreaButton.Location = ((System.Drawing.Point)(resources.GetObject("addChartAreaButton.Location")));
			this.addChartAreaButton.Name = "addChartAreaButton";
			this.addChartAreaButton.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("addChartAreaButton.RightToLeft")));
			this.addChartAreaButton.Size = ((System.Drawing.Size)(resources.GetObject("addChartAreaButton.Size")));
			this.addChartAreaButton.TabIndex = ((int)(resources.GetObject("addChartAreaButton.TabIndex")));
			this.addChartAreaButton.Text = resources.GetString("addChartAreaButton.Text");
			this.addChartAreaButton.Visible = ((bool)(resources.GetObject("addChartAreaButton.Visible")));
			// The add button's Click goes to addButtons_Click, attached last like every other
			// handler in this method.
			this.addChartAreaButton.Click += new System.EventHandler(this.addButtons_Click);
			// 
			// ultraLabel3
			// 
			this.ultraLabel3.AccessibleDescription = ((string)(resources.GetObject("ultraLabel3.AccessibleDescription")));
			this.ultraLabel3.AccessibleName = ((string)(resources.GetObject("ultraLabel3.AccessibleName")));
			this.ultraLabel3.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("ultraLabel3.Anchor")));
			// appearance2 mirrors appearance1 but reads the keys ending in 2, with the same string
			// form for the style flags and the same Single requirement for SizeInPoints.
			appearance2.FontData.BoldAsString = resources.GetString("resource.BoldAsString2");
			appearance2.FontData.ItalicAsString = resources.GetString("resource.ItalicAsString2");
			appearance2.FontData.Name = resources.GetString("resource.Name2");
			appearance2.FontData.SizeInPoints = ((float)(resources.GetObject("resource.SizeInPoints2")));
			appearance2.FontData.StrikeoutAsString = resources.GetString("resource.StrikeoutAsString2");
			appearance2.FontData.UnderlineAsString = resources.GetString("resource.UnderlineAsString2");
			// As with ultraLabel15, the Appearance is assigned only after its font data is
			// complete.
			this.ultraLabel3.Appearance = appearance2;
			this.ultraLabel3.AutoSize = ((bool)(resources.GetObject("ultraLabel3.AutoSize")));
			this.ultraLabel3.BackColor = System.Drawing.Color.Transparent;
			this.ultraLabel3.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("ultraLabel3.BackgroundImage")));
			this.ultraLabel3.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("ultraLabel3.Dock")));
			this.ultraLabel3.Enabled = ((bool)(resources.GetObject("ultraLabel3.Enabled")));
			this.ultraLabel3.Font = ((System.Drawing.Font)(resources.GetObject("ultraLabel3.Font")));
			this.ultraLabel3.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraLabel3.ImeMode")));
			this.ultraLabel3.Location = ((System.Drawing.Point)(resources.GetObject("ultraLabel3.Location")));
			this.ultraLabel3.Name = "ultraLabel3";
			this.ultraLabel3.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraLabel3.RightToLeft")));
			this.ultraLabel3.Size = ((System.Drawing.Size)(resources.GetObject("ultraLabel3.Size")));
			this.ultraLabel3.TabIndex = ((int)(resources.GetObject("ultraLabel3.TabIndex")));
			this.ultraLabel3.Text = resources.GetString("ultraLabel3.Text");
			this.ultraLabel3.Visible = ((bool)(resources.GetObject("ultraLabel3.Visible")));
			// 
			// ultraTabPageControl5
			// 
			this.ultraTabPageControl5.AccessibleDescription = ((string)(resources.GetObject("ultraTabPageControl5.AccessibleDescription")));
			this.ultraTabPageControl5.AccessibleName = ((string)(resources.GetObject("ultraTabPageControl5.AccessibleName")));
			this.ultraTabPageControl5.AutoScroll = ((bool)(resources.GetObject("ultraTabPageControl5.AutoScroll")));
			this.ultraTabPageControl5.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl5.AutoScrollMargin")));
			this.ultraTabPageControl5.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl5.AutoScrollMinSize")));
			// ultraTabPageControl5 holds the axes tab control, groupBox3 with the axis list, and
			// compositeChartAxesTabLabel, mirroring the layout of the chart-area page above.
			this.ultraTabPageControl5.Controls.AddRange(new System.Windows.Forms.Control[] {
																								this.ultraTabControl2,
																								this.groupBox3,
																								this.compositeChartAxesTabLabel});
			this.ultraTabPageControl5.Enabled = ((bool)(resources.GetObject("ultraTabPageControl5.Enabled")));
			this.ultraTabPageControl5.Font = ((System.Drawing.Font)(resources.GetObject("ultraTabPageControl5.Font")));
			this.ultraTabPageControl5.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabPageControl5.ImeMode")));
			this.ultraTabPageControl5.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabPageControl5.Location")));
			this.ultraTabPageControl5.Name = "ultraTabPageControl5";
			this.ultraTabPageControl5.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabPageControl5.RightToLeft")));
			this.ultraTabPageControl5.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl5.Size")));
			// 
			// ultraTabControl2
			// 
			this.ultraTabControl2.AccessibleDescription = ((string)(resources.GetObject("ultraTabControl2.AccessibleDescription")));
			this.ultraTabControl2.AccessibleName = ((string)(resources.GetObject("ultraTabControl2.AccessibleName")));
			this.ultraTabControl2.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("ultraTabControl2.Anchor")));
			this.ultraTabControl2.BackColor = System.Drawing.SystemColors.Window;
			this.ultraTabControl2.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("ultraTabControl2.BackgroundImage")));
			// ultraTabControl2 hosts its shared page and three tab pages, ultraTabPageControl6
			// through ultraTabPageControl8, which the three UltraTab objects below point at.
			this.ultraTabControl2.Controls.AddRange(new System.Windows.Forms.Control[] {
																							this.ultraTabSharedControlsPage3,
																							this.ultraTabPageControl6,
																							this.ultraTabPageControl7,
																							this.ultraTabPageControl8});
			this.ultraTabControl2.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("ultraTabControl2.Dock")));
			this.ultraTabControl2.Enabled = ((bool)(resources.GetObject("ultraTabControl2.Enabled")));
			this.ultraTabControl2.Font = ((System.Drawing.Font)(resources.GetObject("ultraTabControl2.Font")));
			this.ultraTabControl2.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabControl2.ImeMode")));
			this.ultraTabControl2.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabControl2.Location")));
			this.ultraTabControl2.Name = "ultraTabControl2";
			this.ultraTabControl2.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabControl2.RightToLeft")));
			// SharedControlsPage is ultraTabSharedControlsPage3, the same object added to Controls
			// just above, so its controls show under every axes tab.
			this.ultraTabControl2.SharedControlsPage = this.ultraTabSharedControlsPage3;
			this.ultraTabControl2.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabControl2.Size")));
			this.ultraTabControl2.TabIndex = ((int)(resources.GetObject("ultraTabControl2.TabIndex")));
			// ultraTab3, ultraTab4 and ultraTab5 are bound to ultraTabPageControl6, 7 and 8 in
			// turn, each with caption and tooltip read under its own local variable name.
			ultraTab3.TabPage = this.ultraTabPageControl6;
			ultraTab3.Text = resources.GetString("ultraTab3.Text");
			ultraTab3.ToolTipText = resources.GetString("ultraTab3.ToolTipText");
			ultraTab4.TabPage = this.ultraTabPageControl7;
			ultraTab4.Text = resources.GetString("ultraTab4.Text");
			ultraTab4.ToolTipText = resources.GetString("ultraTab4.ToolTipText");
			ultraTab5.TabPage = this.ultraTabPageControl8;
			ultraTab5.Text = resources.GetString("ultraTab5.Text");
			ultraTab5.ToolTipText = resources.GetString("ultraTab5.ToolTipText");
			// The three tabs enter the Tabs collection in the order 3, 4, 5, giving them indexes
			// 0, 1 and 2.
			this.ultraTabControl2.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
																									   ultraTab3,
																									   ultraTab4,
																									   ultraTab5});
			this.ultraTabControl2.Visible = ((bool)(resources.GetObject("ultraTabControl2.Visible")));
			// 
			// ultraTabSharedControlsPage3
			// 
			this.ultraTabSharedControlsPage3.AccessibleDescription = ((string)(resources.GetObject("ultraTabSharedControlsPage3.AccessibleDescription")));
			// Like the chart-area shared page, this one reads only layout, font and accessibility
			// values.
			this.ultraTabSharedControlsPage3.AccessibleName = ((string)(resources.GetObject("ultraTabSharedControlsPage3.AccessibleName")));
			this.ultraTabSharedControlsPage3.AutoScroll = ((bool)(resources.GetObject("ultraTabSharedControlsPage3.AutoScroll")));
			this.ultraTabSharedControlsPage3.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("ultraTabSharedControlsPage3.AutoScrollMargin")));
			this.ultraTabSharedControlsPage3.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("ultraTabSharedControlsPage3.AutoScrollMinSize")));
			this.ultraTabSharedControlsPage3.Font = ((System.Drawing.Font)(resources.GetObject("ultraTabSharedControlsPage3.Font")));
			this.ultraTabSharedControlsPage3.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabSharedControlsPage3.ImeMode")));
			this.ultraTabSharedControlsPage3.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabSharedControlsPage3.Location")));
			this.ultraTabSharedControlsPage3.Name = "ultraTabSharedControlsPage3";
			this.ultraTabSharedControlsPage3.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabSharedControlsPage3.RightToLeft")));
			this.ultraTabSharedControlsPage3.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabSharedControlsPage3.Size")));
			// 
			// groupBox3
			// 
			this.groupBox3.AccessibleDescription = ((string)(resources.GetObject("groupBox3.AccessibleDescription")));
			this.groupBox3.AccessibleName = ((string)(resources.GetObject("groupBox3.AccessibleName")));
			this.groupBox3.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("groupBox3.Anchor")));
			this.groupBox3.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("groupBox3.BackgroundImage")));
			// groupBox3 holds axesListBox and panel2, the same list-plus-panel arrangement
			// groupBox1 uses for chart areas.
			this.groupBox3.Controls.AddRange(new System.Windows.Forms.Control[] {
																					this.axesListBox,
																					this.panel2});
			this.groupBox3.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("groupBox3.Dock")));
			this.groupBox3.Enabled = ((bool)(resources.GetObject("groupBox3.Enabled")));
			this.groupBox3.Font = ((System.Drawing.Font)(resources.GetObject("groupBox3.Font")));
			this.groupBox3.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("groupBox3.ImeMode")));
			this.groupBox3.Location = ((System.Drawing.Point)(resources.GetObject("groupBox3.Location")));
			this.groupBox3.Name = "groupBox3";
			this.groupBox3.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("groupBox3.RightToLeft")));
			this.groupBox3.Size = ((System.Drawing.Size)(resources.GetObject("groupBox3.Size")));
			this.groupBox3.TabIndex = ((int)(resources.GetObject("groupBox3.TabIndex")));
			// TabStop false keeps the group box out of the tab order so focus goes to the axis
			// list and panel inside it.
			this.groupBox3.TabStop = false;
			this.groupBox3.Text = resources.GetString("groupBox3.Text");
			this.groupBox3.Visible = ((bool)(resources.GetObject("groupBox3.Visible")));
			// 
			// axesListBox
			// 
			this.axesListBox.AccessibleDescription = ((string)(resources.GetObject("axesListBox.AccessibleDescription")));
			this.axesListBox.AccessibleName = ((string)(resources.GetObject("axesListBox.AccessibleName")));
			this.axesListBox.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("axesListBox.Anchor")));
			this.axesListBox.AutoScroll = ((bool)(resources.GetObject("axesListBox.AutoScroll")));
			this.axesListBox.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("axesListBox.AutoScrollMargin")));
			this.axesListBox.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("axesListBox.AutoScrollMinSize")));
			// The axis list's background is fixed to the system window color, like the other two
			// list boxes.
			this.axesListBox.BackColor = System.Drawing.SystemColors.Window;
			this.axesListBox.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("axesListBox.BackgroundImage")));
			this.axesListBox.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("axesListBox.Dock")));
			this.axesListBox.Enabled = ((bool)(resources.GetObject("axesListBox.Enabled")));
			this.axesListBox.Font = ((System.Drawing.Font)(resources.GetObject("axesListBox.Font")));
			this.axesListBox.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("axesListBox.ImeMode")));
			this.axesListBox.Location = ((System.Drawing.Point)(resources.GetObject("axesListBox.Location")));
			this.axesListBox.Name = "axesListBox";
			this.axesListBox.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("axesListBox.RightToLeft")));
			this.axesListBox.Size = ((System.Drawing.Size)(resources.GetObject("axesListBox.Size")));
			this.axesListBox.TabIndex = ((int)(resources.GetObject("axesListBox.TabIndex")));
			this.axesListBox.Visible = ((bool)(resources.GetObject("axesListBox.Visible")));
			// axesListBox is the third list wired to listBoxes_SelectedIndexChanged, so one method
			// handles selection in the legend-layer, chart-area and axis lists.
			this.axesListBox.SelectedIndexChanged += new System.EventHandler(this.listBoxes_SelectedIndexChanged);
			// 
			// panel2
			// 
			this.panel2.AccessibleDescription = ((string)(resources.GetObject("panel2.AccessibleDescription")));
			// panel2 reads the same set of layout and scroll values as panel1.
			this.panel2.AccessibleName = ((string)(resources.GetObject("panel2.AccessibleName")));
			this.panel2.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("panel2.Anchor")));
			this.panel2.AutoScroll = ((bool)(resources.GetObject("panel2.AutoScroll")));
			this.panel2.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("panel2.AutoScrollMargin")));
			this.panel2.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("panel2.AutoScrollMinSize")));
			// Like the other controls, panel2's background image is read as a reference type, so a
			// null stored value is accepted without an exception.
			this.panel2.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("panel2.BackgroundImage")));
		}
	}
}
