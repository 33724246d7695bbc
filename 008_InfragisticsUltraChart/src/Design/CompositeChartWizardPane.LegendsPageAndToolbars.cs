/*
 * Lays out the legends tab page, the tab control ultraTabControl1 with its shared chart panel, the
 * toolbars manager with its add-series and add-axis tools, and the pane itself. It then closes
 * initialization for controls across the whole pane. Nearly every layout, text and accessibility
 * value is read by key from the pane's resource set. Those keys take the form
 * "controlName.Property", "$this.Property" for the pane, or "resource.CaptionN" and similar for
 * the tools. Fixed values in code are limited to names, a few system colors, the toolbar style and
 * delay, dock positions and event wiring, and each event handler is attached only after its
 * control is configured.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Data;
using System.Drawing.Design;
using System.Drawing.Drawing2D;

using Infragistics.Win.UltraWinChart;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win.Misc;
using Infragistics.WebUI.Data;
using Infragistics.UltraChart.Design.ChartObjectEditors;
using Infragistics.UltraChart.Design.DataBinding;

namespace Infragistics.UltraChart.Design
{
	public partial class CompositeChartWizardPane : System.Windows.Forms.UserControl
	{
		/// <summary>
		/// Ends with EndInit and ResumeLayout for each control, so it must run after all other
		/// control setup.
		/// </summary>
		private void InitializeLegendsPageAndToolbars()
		{
			// The manager looks up the resource set named after the pane's type in that type's
			// assembly, and every line below reads through this one instance. GetString yields a
			// string or null, while GetObject yields an object that each line casts. Keys read
			// with a value-type cast such as (bool), (int), Size, Point or an enum must exist,
			// because unboxing null into a value type throws NullReferenceException.
			// Reference-typed entries such as Image or Font simply become null when absent. If no
			// resource set can be found at all, lookups throw MissingManifestResourceException.
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(CompositeChartWizardPane));
			// Eight tabs are created as locals: ultraTab12 to ultraTab14 go to ultraTabControl5,
			// and ultraTab15 to ultraTab19 go to ultraTabControl1. Once the AddRange calls below
			// run, they are reachable only through those controls' Tabs collections, because these
			// variables end with the method.
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab12 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab13 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab14 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab15 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab16 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab17 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab18 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab19 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			// Thirteen toolbar tools are also locals, two popup menu tools and eleven button
			// tools, each given its key string at construction. That key stays with the tool after
			// these variables go out of scope, so renaming a key string changes how the tool can
			// be looked up in the manager's Tools collection.
			Infragistics.Win.UltraWinToolbars.PopupMenuTool addSeriesPopupMenuTool = new Infragistics.Win.UltraWinToolbars.PopupMenuTool("addSeriesPopupMenuTool");
			Infragistics.Win.UltraWinToolbars.ButtonTool addNumericSeriesButtonTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("addNumericSeriesButtonTool");
			Infragistics.Win.UltraWinToolbars.ButtonTool addXYSeriesButtonTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("addXYSeriesButtonTool");
			Infragistics.Win.UltraWinToolbars.ButtonTool addXYZSeriesButtonTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("addXYZSeriesButtonTool");
			Infragistics.Win.UltraWinToolbars.ButtonTool addNumericTimeSeriesButtonTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("addNumericTimeSeriesButtonTool");
			Infragistics.Win.UltraWinToolbars.ButtonTool addCandleSeriesButtonTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("addCandleSeriesButtonTool");
			Infragistics.Win.UltraWinToolbars.ButtonTool addGanttSeriesButtonTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("addGanttSeriesButtonTool");
			Infragistics.Win.UltraWinToolbars.PopupMenuTool addAxisPopupMenuTool = new Infragistics.Win.UltraWinToolbars.PopupMenuTool("addAxisPopupMenuTool");
			Infragistics.Win.UltraWinToolbars.ButtonTool addXAxisButtonTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("addXAxisButtonTool");
			Infragistics.Win.UltraWinToolbars.ButtonTool addYAxisButtonTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("addYAxisButtonTool");
			Infragistics.Win.UltraWinToolbars.ButtonTool addX2AxisButtonTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("addX2AxisButtonTool");
			Infragistics.Win.UltraWinToolbars.ButtonTool addY2AxisButtonTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("addY2AxisButtonTool");
			// addBoxSetSeriesButtonTool is declared after the axis buttons. It keeps that last
			// place both in the resource suffixes and in the Tools array, rather than sitting with
			// the other series buttons.
			Infragistics.Win.UltraWinToolbars.ButtonTool addBoxSetSeriesButtonTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("addBoxSetSeriesButtonTool");
			// ultraTabPageControl4 is the page shown by ultraTab19, the last tab of
			// ultraTabControl1 (see the mapping further down). Only its input mode, position,
			// reading direction and size are set here, all from resources.
			this.ultraTabPageControl4.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabPageControl4.ImeMode")));
			this.ultraTabPageControl4.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabPageControl4.Location")));
			this.ultraTabPageControl4.Name = "ultraTabPageControl4";
			this.ultraTabPageControl4.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabPageControl4.RightToLeft")));
			this.ultraTabPageControl4.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabPageControl4.Size")));
			// ultraTabControl5's background is fixed to the system Window color in code. Anchor,
			// dock, font, size, position, tab index and visibility all come from resources, so a
			// layout change for it belongs in the resource file and not in this method.
			this.ultraTabControl5.AccessibleDescription = resources.GetString("ultraTabControl5.AccessibleDescription");
			this.ultraTabControl5.AccessibleName = resources.GetString("ultraTabControl5.AccessibleName");
			this.ultraTabControl5.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("ultraTabControl5.Anchor")));
			this.ultraTabControl5.BackColor = System.Drawing.SystemColors.Window;
			this.ultraTabControl5.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("ultraTabControl5.BackgroundImage")));
			// The control receives its shared controls page plus three tab pages. This list fixes
			// the order of child controls, not of tabs: the Tabs array below puts
			// ultraTabPageControl17 first, then 16, then 18.
			this.ultraTabControl5.Controls.AddRange(new System.Windows.Forms.Control[] {
									this.ultraTabSharedControlsPage6,
									this.ultraTabPageControl16,
									this.ultraTabPageControl17,
									this.ultraTabPageControl18});
			this.ultraTabControl5.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("ultraTabControl5.Dock")));
			this.ultraTabControl5.Enabled = ((bool)(resources.GetObject("ultraTabControl5.Enabled")));
			this.ultraTabControl5.Font = ((System.Drawing.Font)(resources.GetObject("ultraTabControl5.Font")));
			this.ultraTabControl5.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabControl5.ImeMode")));
			this.ultraTabControl5.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabControl5.Location")));
			this.ultraTabControl5.Name = "ultraTabControl5";
			this.ultraTabControl5.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabControl5.RightToLeft")));
			// SharedControlsPage refers to the same ultraTabSharedControlsPage6 instance added to
			// Controls above. Unlike ultraTabControl1, no controls are placed in this control's
			// SharedControls collection here.
			this.ultraTabControl5.SharedControlsPage = this.ultraTabSharedControlsPage6;
			this.ultraTabControl5.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabControl5.Size")));
			this.ultraTabControl5.TabIndex = ((int)(resources.GetObject("ultraTabControl5.TabIndex")));
			// Each tab is bound to its page before the tabs are added. The mapping is ultraTab12
			// to page 17, ultraTab13 to page 16 and ultraTab14 to page 18, so a page's number does
			// not give its tab position; for example, the second tab shows ultraTabPageControl16.
			ultraTab12.TabPage = this.ultraTabPageControl17;
			ultraTab12.Text = resources.GetString("ultraTab12.Text");
			ultraTab12.ToolTipText = resources.GetString("ultraTab12.ToolTipText");
			ultraTab13.TabPage = this.ultraTabPageControl16;
			ultraTab13.Text = resources.GetString("ultraTab13.Text");
			ultraTab13.ToolTipText = resources.GetString("ultraTab13.ToolTipText");
			ultraTab14.TabPage = this.ultraTabPageControl18;
			ultraTab14.Text = resources.GetString("ultraTab14.Text");
			ultraTab14.ToolTipText = resources.GetString("ultraTab14.ToolTipText");
			// This array sets the order of the Tabs collection: ultraTab12, ultraTab13,
			// ultraTab14. Reordering it changes which page each tab position shows, while leaving
			// the Controls order above untouched.
			this.ultraTabControl5.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
									ultraTab12,
									ultraTab13,
									ultraTab14});
			this.ultraTabControl5.Visible = ((bool)(resources.GetObject("ultraTabControl5.Visible")));
			// The shared controls page of ultraTabControl5 takes every setting from resources
			// except its Name. Its scroll behaviour comes from the AutoScroll, AutoScrollMargin
			// and AutoScrollMinSize entries.
			this.ultraTabSharedControlsPage6.AccessibleDescription = resources.GetString("ultraTabSharedControlsPage6.AccessibleDescription");
			this.ultraTabSharedControlsPage6.AccessibleName = resources.GetString("ultraTabSharedControlsPage6.AccessibleName");
			this.ultraTabSharedControlsPage6.AutoScroll = ((bool)(resources.GetObject("ultraTabSharedControlsPage6.AutoScroll")));
			this.ultraTabSharedControlsPage6.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("ultraTabSharedControlsPage6.AutoScrollMargin")));
			this.ultraTabSharedControlsPage6.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("ultraTabSharedControlsPage6.AutoScrollMinSize")));
			this.ultraTabSharedControlsPage6.Font = ((System.Drawing.Font)(resources.GetObject("ultraTabSharedControlsPage6.Font")));
			this.ultraTabSharedControlsPage6.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabSharedControlsPage6.ImeMode")));
			this.ultraTabSharedControlsPage6.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabSharedControlsPage6.Location")));
			this.ultraTabSharedControlsPage6.Name = "ultraTabSharedControlsPage6";
			this.ultraTabSharedControlsPage6.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabSharedControlsPage6.RightToLeft")));
			this.ultraTabSharedControlsPage6.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabSharedControlsPage6.Size")));
			// groupBox5 frames the legends list and the button panel, which are its only two
			// children here.
			this.groupBox5.AccessibleDescription = resources.GetString("groupBox5.AccessibleDescription");
			this.groupBox5.AccessibleName = resources.GetString("groupBox5.AccessibleName");
			this.groupBox5.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("groupBox5.Anchor")));
			this.groupBox5.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("groupBox5.BackgroundImage")));
			this.groupBox5.Controls.AddRange(new System.Windows.Forms.Control[] {
									this.legendsListbox,
									this.panel5});
			this.groupBox5.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("groupBox5.Dock")));
			this.groupBox5.Enabled = ((bool)(resources.GetObject("groupBox5.Enabled")));
			this.groupBox5.Font = ((System.Drawing.Font)(resources.GetObject("groupBox5.Font")));
			this.groupBox5.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("groupBox5.ImeMode")));
			this.groupBox5.Location = ((System.Drawing.Point)(resources.GetObject("groupBox5.Location")));
			this.groupBox5.Name = "groupBox5";
			this.groupBox5.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("groupBox5.RightToLeft")));
			this.groupBox5.Size = ((System.Drawing.Size)(resources.GetObject("groupBox5.Size")));
			this.groupBox5.TabIndex = ((int)(resources.GetObject("groupBox5.TabIndex")));
			// TabStop is fixed to false in code, so tab navigation does not stop on the frame
			// itself, whatever the resources hold.
			this.groupBox5.TabStop = false;
			this.groupBox5.Text = resources.GetString("groupBox5.Text");
			this.groupBox5.Visible = ((bool)(resources.GetObject("groupBox5.Visible")));
			// legendsListbox's placement comes from its Dock and Anchor resources, and its scroll
			// settings from the AutoScroll entries. Its background is fixed to the system Window
			// color, matching ultraTabControl5 and the pane.
			this.legendsListbox.AccessibleDescription = resources.GetString("legendsListbox.AccessibleDescription");
			this.legendsListbox.AccessibleName = resources.GetString("legendsListbox.AccessibleName");
			this.legendsListbox.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("legendsListbox.Anchor")));
			this.legendsListbox.AutoScroll = ((bool)(resources.GetObject("legendsListbox.AutoScroll")));
			this.legendsListbox.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("legendsListbox.AutoScrollMargin")));
			this.legendsListbox.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("legendsListbox.AutoScrollMinSize")));
			this.legendsListbox.BackColor = System.Drawing.SystemColors.Window;
			this.legendsListbox.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("legendsListbox.BackgroundImage")));
			this.legendsListbox.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("legendsListbox.Dock")));
			this.legendsListbox.Enabled = ((bool)(resources.GetObject("legendsListbox.Enabled")));
			this.legendsListbox.Font = ((System.Drawing.Font)(resources.GetObject("legendsListbox.Font")));
			this.legendsListbox.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("legendsListbox.ImeMode")));
			this.legendsListbox.Location = ((System.Drawing.Point)(resources.GetObject("legendsListbox.Location")));
			this.legendsListbox.Name = "legendsListbox";
			this.legendsListbox.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("legendsListbox.RightToLeft")));
			this.legendsListbox.Size = ((System.Drawing.Size)(resources.GetObject("legendsListbox.Size")));
			this.legendsListbox.TabIndex = ((int)(resources.GetObject("legendsListbox.TabIndex")));
			this.legendsListbox.Visible = ((bool)(resources.GetObject("legendsListbox.Visible")));
			// Selection changes go to listBoxes_SelectedIndexChanged. The handler is attached only
			// after every property above is assigned, so nothing done during this setup reaches
			// it.
			this.legendsListbox.SelectedIndexChanged += new System.EventHandler(this.listBoxes_SelectedIndexChanged);
			// panel5 holds the remove and add buttons for legends. Like groupBox5, it takes all
			// but its Name from resources, Text included.
			this.panel5.AccessibleDescription = resources.GetString("panel5.AccessibleDescription");
			this.panel5.AccessibleName = resources.GetString("panel5.AccessibleName");
			this.panel5.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("panel5.Anchor")));
			this.panel5.AutoScroll = ((bool)(resources.GetObject("panel5.AutoScroll")));
			this.panel5.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("panel5.AutoScrollMargin")));
			this.panel5.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("panel5.AutoScrollMinSize")));
			this.panel5.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("panel5.BackgroundImage")));
			// The buttons are added remove first, then add. WinForms docks children from the last
			// in the collection to the first. So if the resources dock both buttons to the same
			// edge, addLegendButton is docked first and sits against that edge, with
			// removeLegendButton next to it.
			this.panel5.Controls.AddRange(new System.Windows.Forms.Control[] {
									this.removeLegendButton,
									this.addLegendButton});
			this.panel5.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("panel5.Dock")));
			this.panel5.Enabled = ((bool)(resources.GetObject("panel5.Enabled")));
			this.panel5.Font = ((System.Drawing.Font)(resources.GetObject("panel5.Font")));
			this.panel5.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("panel5.ImeMode")));
			this.panel5.Location = ((System.Drawing.Point)(resources.GetObject("panel5.Location")));
			this.panel5.Name = "panel5";
			this.panel5.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("panel5.RightToLeft")));
			this.panel5.Size = ((System.Drawing.Size)(resources.GetObject("panel5.Size")));
			this.panel5.TabIndex = ((int)(resources.GetObject("panel5.TabIndex")));
			this.panel5.Text = resources.GetString("panel5.Text");
			this.panel5.Visible = ((bool)(resources.GetObject("panel5.Visible")));
			// removeLegendButton's AutoSize, Size and Location all come from resources, so its
			// final size depends on how those entries combine.
			this.removeLegendButton.AccessibleDescription = resources.GetString("removeLegendButton.AccessibleDescription");
			this.removeLegendButton.AccessibleName = resources.GetString("removeLegendButton.AccessibleName");
			this.removeLegendButton.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("removeLegendButton.Anchor")));
			this.removeLegendButton.AutoSize = ((bool)(resources.GetObject("removeLegendButton.AutoSize")));
			this.removeLegendButton.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("removeLegendButton.BackgroundImage")));
			this.removeLegendButton.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("removeLegendButton.Dock")));
			this.removeLegendButton.Enabled = ((bool)(resources.GetObject("removeLegendButton.Enabled")));
			this.removeLegendButton.Font = ((System.Drawing.Font)(resources.GetObject("removeLegendButton.Font")));
			this.removeLegendButton.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("removeLegendButton.ImeMode")));
			this.removeLegendButton.Location = ((System.Drawing.Point)(resources.GetObject("removeLegendButton.Location")));
			this.removeLegendButton.Name = "removeLegendButton";
			this.removeLegendButton.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("removeLegendButton.RightToLeft")));
			this.removeLegendButton.Size = ((System.Drawing.Size)(resources.GetObject("removeLegendButton.Size")));
			this.removeLegendButton.TabIndex = ((int)(resources.GetObject("removeLegendButton.TabIndex")));
			this.removeLegendButton.Text = resources.GetString("removeLegendButton.Text");
			this.removeLegendButton.Visible = ((bool)(resources.GetObject("removeLegendButton.Visible")));
			// Remove clicks go to removeButtons_Click and add clicks go to addButtons_Click, so
			// adding and removing are handled in separate methods. Each handler is attached after
			// its button's text and visibility are in place.
			this.removeLegendButton.Click += new System.EventHandler(this.removeButtons_Click);
			this.addLegendButton.AccessibleDescription = resources.GetString("addLegendButton.AccessibleDescription");
			this.addLegendButton.AccessibleName = resources.GetString("addLegendButton.AccessibleName");
			this.addLegendButton.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("addLegendButton.Anchor")));
			this.addLegendButton.AutoSize = ((bool)(resources.GetObject("addLegendButton.AutoSize")));
			this.addLegendButton.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("addLegendButton.BackgroundImage")));
			this.addLegendButton.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("addLegendButton.Dock")));
			this.addLegendButton.Enabled = ((bool)(resources.GetObject("addLegendButton.Enabled")));
			this.addLegendButton.Font = ((System.Drawing.Font)(resources.GetObject("addLegendButton.Font")));
			this.addLegendButton.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("addLegendButton.ImeMode")));
			this.addLegendButton.Location = ((System.Drawing.Point)(resources.GetObject("addLegendButton.Location")));
			this.addLegendButton.Name = "addLegendButton";
			this.addLegendButton.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("addLegendButton.RightToLeft")));
			this.addLegendButton.Size = ((System.Drawing.Size)(resources.GetObject("addLegendButton.Size")));
			this.addLegendButton.TabIndex = ((int)(resources.GetObject("addLegendButton.TabIndex")));
			this.addLegendButton.Text = resources.GetString("addLegendButton.Text");
			this.addLegendButton.Visible = ((bool)(resources.GetObject("addLegendButton.Visible")));
			this.addLegendButton.Click += new System.EventHandler(this.addButtons_Click);
			// ultraTabControl1 is the tab control whose last tab shows ultraTabPageControl4 from
			// the top of this method. Unlike ultraTabControl5, its background color is not
			// assigned in this method.
			this.ultraTabControl1.AccessibleDescription = resources.GetString("ultraTabControl1.AccessibleDescription");
			this.ultraTabControl1.AccessibleName = resources.GetString("ultraTabControl1.AccessibleName");
			this.ultraTabControl1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("ultraTabControl1.Anchor")));
			this.ultraTabControl1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("ultraTabControl1.BackgroundImage")));
			// The shared page is listed first and the five tab pages follow in numeric order. That
			// order again differs from the order of tabs set below.
			this.ultraTabControl1.Controls.AddRange(new System.Windows.Forms.Control[] {
									this.ultraTabSharedControlsPage1,
									this.ultraTabPageControl1,
									this.ultraTabPageControl2,
									this.ultraTabPageControl3,
									this.ultraTabPageControl4,
									this.ultraTabPageControl5});
			this.ultraTabControl1.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("ultraTabControl1.Dock")));
			this.ultraTabControl1.Enabled = ((bool)(resources.GetObject("ultraTabControl1.Enabled")));
			this.ultraTabControl1.Font = ((System.Drawing.Font)(resources.GetObject("ultraTabControl1.Font")));
			this.ultraTabControl1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabControl1.ImeMode")));
			this.ultraTabControl1.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabControl1.Location")));
			this.ultraTabControl1.Name = "ultraTabControl1";
			this.ultraTabControl1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabControl1.RightToLeft")));
			// chartPanel goes into SharedControls here and into ultraTabSharedControlsPage1's
			// Controls further down, so the same panel instance appears in both lists. If the
			// panel is ever replaced, both places need the new instance.
			this.ultraTabControl1.SharedControls.AddRange(new System.Windows.Forms.Control[] {
									this.chartPanel});
			// Here too, the shared controls page assigned is the same instance listed first in
			// Controls above.
			this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
			this.ultraTabControl1.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabControl1.Size")));
			this.ultraTabControl1.TabIndex = ((int)(resources.GetObject("ultraTabControl1.TabIndex")));
			// Tab-to-page mapping for this control: ultraTab15 shows page 1, ultraTab16 page 5,
			// ultraTab17 page 3, ultraTab18 page 2 and ultraTab19 page 4. In tab order, the second
			// tab shows ultraTabPageControl5 and the last shows ultraTabPageControl4.
			ultraTab15.TabPage = this.ultraTabPageControl1;
			ultraTab15.Text = resources.GetString("ultraTab15.Text");
			ultraTab15.ToolTipText = resources.GetString("ultraTab15.ToolTipText");
			ultraTab16.TabPage = this.ultraTabPageControl5;
			ultraTab16.Text = resources.GetString("ultraTab16.Text");
			ultraTab16.ToolTipText = resources.GetString("ultraTab16.ToolTipText");
			ultraTab17.TabPage = this.ultraTabPageControl3;
			ultraTab17.Text = resources.GetString("ultraTab17.Text");
			ultraTab17.ToolTipText = resources.GetString("ultraTab17.ToolTipText");
			ultraTab18.TabPage = this.ultraTabPageControl2;
			ultraTab18.Text = resources.GetString("ultraTab18.Text");
			ultraTab18.ToolTipText = resources.GetString("ultraTab18.ToolTipText");
			ultraTab19.TabPage = this.ultraTabPageControl4;
			ultraTab19.Text = resources.GetString("ultraTab19.Text");
			ultraTab19.ToolTipText = resources.GetString("ultraTab19.ToolTipText");
			// This array order, 15 through 19, is the order of the Tabs collection that the
			// mapping above relies on.
			this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
									ultraTab15,
									ultraTab16,
									ultraTab17,
									ultraTab18,
									ultraTab19});
			this.ultraTabControl1.Visible = ((bool)(resources.GetObject("ultraTabControl1.Visible")));
			// The handler is attached only after the five tabs are added and Visible is set. If
			// adding the tabs raises SelectedTabChanged, ultraTabControl1_SelectedTabChanged does
			// not see it.
			this.ultraTabControl1.SelectedTabChanged += new Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventHandler(this.ultraTabControl1_SelectedTabChanged);
			// The shared page's own setup follows, and chartPanel is its only child here.
			this.ultraTabSharedControlsPage1.AccessibleDescription = resources.GetString("ultraTabSharedControlsPage1.AccessibleDescription");
			this.ultraTabSharedControlsPage1.AccessibleName = resources.GetString("ultraTabSharedControlsPage1.AccessibleName");
			this.ultraTabSharedControlsPage1.AutoScroll = ((bool)(resources.GetObject("ultraTabSharedControlsPage1.AutoScroll")));
			this.ultraTabSharedControlsPage1.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("ultraTabSharedControlsPage1.AutoScrollMargin")));
			this.ultraTabSharedControlsPage1.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("ultraTabSharedControlsPage1.AutoScrollMinSize")));
			this.ultraTabSharedControlsPage1.Controls.AddRange(new System.Windows.Forms.Control[] {
									this.chartPanel});
			this.ultraTabSharedControlsPage1.Font = ((System.Drawing.Font)(resources.GetObject("ultraTabSharedControlsPage1.Font")));
			this.ultraTabSharedControlsPage1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ultraTabSharedControlsPage1.ImeMode")));
			this.ultraTabSharedControlsPage1.Location = ((System.Drawing.Point)(resources.GetObject("ultraTabSharedControlsPage1.Location")));
			this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
			this.ultraTabSharedControlsPage1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ultraTabSharedControlsPage1.RightToLeft")));
			this.ultraTabSharedControlsPage1.Size = ((System.Drawing.Size)(resources.GetObject("ultraTabSharedControlsPage1.Size")));
			// radioButton1 takes its whole look from resources: Appearance, FlatStyle, Image,
			// ImageIndex, the check, image and text alignments, and its text. ImageIndex and the
			// alignments are cast to value types, so their entries must exist.
			this.radioButton1.AccessibleDescription = resources.GetString("radioButton1.AccessibleDescription");
			this.radioButton1.AccessibleName = resources.GetString("radioButton1.AccessibleName");
			this.radioButton1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("radioButton1.Anchor")));
			this.radioButton1.Appearance = ((System.Windows.Forms.Appearance)(resources.GetObject("radioButton1.Appearance")));
			this.radioButton1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("radioButton1.BackgroundImage")));
			this.radioButton1.CheckAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("radioButton1.CheckAlign")));
			this.radioButton1.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("radioButton1.Dock")));
			this.radioButton1.Enabled = ((bool)(resources.GetObject("radioButton1.Enabled")));
			this.radioButton1.FlatStyle = ((System.Windows.Forms.FlatStyle)(resources.GetObject("radioButton1.FlatStyle")));
			this.radioButton1.Font = ((System.Drawing.Font)(resources.GetObject("radioButton1.Font")));
			this.radioButton1.Image = ((System.Drawing.Image)(resources.GetObject("radioButton1.Image")));
			this.radioButton1.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("radioButton1.ImageAlign")));
			this.radioButton1.ImageIndex = ((int)(resources.GetObject("radioButton1.ImageIndex")));
			this.radioButton1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("radioButton1.ImeMode")));
			this.radioButton1.Location = ((System.Drawing.Point)(resources.GetObject("radioButton1.Location")));
			this.radioButton1.Name = "radioButton1";
			this.radioButton1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("radioButton1.RightToLeft")));
			this.radioButton1.Size = ((System.Drawing.Size)(resources.GetObject("radioButton1.Size")));
			this.radioButton1.TabIndex = ((int)(resources.GetObject("radioButton1.TabIndex")));
			this.radioButton1.Text = resources.GetString("radioButton1.Text");
			this.radioButton1.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("radioButton1.TextAlign")));
			this.radioButton1.Visible = ((bool)(resources.GetObject("radioButton1.Visible")));
			// The toolbars manager docks its toolbars within the pane itself. The four dock area
			// controls configured below are the places it can use, and each one points back to
			// this manager.
			this.ultraToolbarsManager1.DockWithinContainer = this;
			// These manager settings are literals in code, not resource entries, so they do not
			// change with the resource file: a ShowFullMenusDelay of 500 and the OfficeXP drawing
			// style.
			this.ultraToolbarsManager1.ShowFullMenusDelay = 500;
			this.ultraToolbarsManager1.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.OfficeXP;
			// Each tool's caption, category, customizer caption, customizer description and
			// tooltip come from keys sharing one numeric suffix. The series popup uses no suffix,
			// and the suffix rises by one for each following tool. For example, addXAxisButtonTool
			// is the ninth tool and reads "resource.Caption8", "resource.Category8" and so on. A
			// new tool needs its own unused suffix, and 13 is the next free one.
			addSeriesPopupMenuTool.SharedProps.Caption = resources.GetString("resource.Caption");
			addSeriesPopupMenuTool.SharedProps.Category = resources.GetString("resource.Category");
			addSeriesPopupMenuTool.SharedProps.CustomizerCaption = resources.GetString("resource.CustomizerCaption");
			addSeriesPopupMenuTool.SharedProps.CustomizerDescription = resources.GetString("resource.CustomizerDescription");
			addSeriesPopupMenuTool.SharedProps.ToolTipText = resources.GetString("resource.ToolTipText");
			// The six series buttons for numeric, XY, XYZ, numeric time, candle and Gantt series
			// use suffixes 1 to 6, in declaration order.
			addNumericSeriesButtonTool.SharedProps.Caption = resources.GetString("resource.Caption1");
			addNumericSeriesButtonTool.SharedProps.Category = resources.GetString("resource.Category1");
			addNumericSeriesButtonTool.SharedProps.CustomizerCaption = resources.GetString("resource.CustomizerCaption1");
			addNumericSeriesButtonTool.SharedProps.CustomizerDescription = resources.GetString("resource.CustomizerDescription1");
			addNumericSeriesButtonTool.SharedProps.ToolTipText = resources.GetString("resource.ToolTipText1");
			addXYSeriesButtonTool.SharedProps.Caption = resources.GetString("resource.Caption2");
			addXYSeriesButtonTool.SharedProps.Category = resources.GetString("resource.Category2");
			addXYSeriesButtonTool.SharedProps.CustomizerCaption = resources.GetString("resource.CustomizerCaption2");
			addXYSeriesButtonTool.SharedProps.CustomizerDescription = resources.GetString("resource.CustomizerDescription2");
			addXYSeriesButtonTool.SharedProps.ToolTipText = resources.GetString("resource.ToolTipText2");
			addXYZSeriesButtonTool.SharedProps.Caption = resources.GetString("resource.Caption3");
			addXYZSeriesButtonTool.SharedProps.Category = resources.GetString("resource.Category3");
			addXYZSeriesButtonTool.SharedProps.CustomizerCaption = resources.GetString("resource.CustomizerCaption3");
			addXYZSeriesButtonTool.SharedProps.CustomizerDescription = resources.GetString("resource.CustomizerDescription3");
			addXYZSeriesButtonTool.SharedProps.ToolTipText = resources.GetString("resource.ToolTipText3");
			addNumericTimeSeriesButtonTool.SharedProps.Caption = resources.GetString("resource.Caption4");
			addNumericTimeSeriesButtonTool.SharedProps.Category = resources.GetString("resource.Category4");
			addNumericTimeSeriesButtonTool.SharedProps.CustomizerCaption = resources.GetString("resource.CustomizerCaption4");
			addNumericTimeSeriesButtonTool.SharedProps.CustomizerDescription = resources.GetString("resource.CustomizerDescription4");
			addNumericTimeSeriesButtonTool.SharedProps.ToolTipText = resources.GetString("resource.ToolTipText4");
			addCandleSeriesButtonTool.SharedProps.Caption = resources.GetString("resource.Caption5");
			addCandleSeriesButtonTool.SharedProps.Category = resources.GetString("resource.Category5");
			addCandleSeriesButtonTool.SharedProps.CustomizerCaption = resources.GetString("resource.CustomizerCaption5");
			addCandleSeriesButtonTool.SharedProps.CustomizerDescription = resources.GetString("resource.CustomizerDescription5");
			addCandleSeriesButtonTool.SharedProps.ToolTipText = resources.GetString("resource.ToolTipText5");
			addGanttSeriesButtonTool.SharedProps.Caption = resources.GetString("resource.Caption6");
			addGanttSeriesButtonTool.SharedProps.Category = resources.GetString("resource.Category6");
			addGanttSeriesButtonTool.SharedProps.CustomizerCaption = resources.GetString("resource.CustomizerCaption6");
			addGanttSeriesButtonTool.SharedProps.CustomizerDescription = resources.GetString("resource.CustomizerDescription6");
			addGanttSeriesButtonTool.SharedProps.ToolTipText = resources.GetString("resource.ToolTipText6");
			// addAxisPopupMenuTool takes suffix 7. That places it between the six series buttons
			// (1 to 6) and the four axis buttons (8 to 11).
			addAxisPopupMenuTool.SharedProps.Caption = resources.GetString("resource.Caption7");
			addAxisPopupMenuTool.SharedProps.Category = resources.GetString("resource.Category7");
			addAxisPopupMenuTool.SharedProps.CustomizerCaption = resources.GetString("resource.CustomizerCaption7");
			addAxisPopupMenuTool.SharedProps.CustomizerDescription = resources.GetString("resource.CustomizerDescription7");
			addAxisPopupMenuTool.SharedProps.ToolTipText = resources.GetString("resource.ToolTipText7");
			addXAxisButtonTool.SharedProps.Caption = resources.GetString("resource.Caption8");
			addXAxisButtonTool.SharedProps.Category = resources.GetString("resource.Category8");
			addXAxisButtonTool.SharedProps.CustomizerCaption = resources.GetString("resource.CustomizerCaption8");
			addXAxisButtonTool.SharedProps.CustomizerDescription = resources.GetString("resource.CustomizerDescription8");
			addXAxisButtonTool.SharedProps.ToolTipText = resources.GetString("resource.ToolTipText8");
			addYAxisButtonTool.SharedProps.Caption = resources.GetString("resource.Caption9");
			addYAxisButtonTool.SharedProps.Category = resources.GetString("resource.Category9");
			addYAxisButtonTool.SharedProps.CustomizerCaption = resources.GetString("resource.CustomizerCaption9");
			addYAxisButtonTool.SharedProps.CustomizerDescription = resources.GetString("resource.CustomizerDescription9");
			addYAxisButtonTool.SharedProps.ToolTipText = resources.GetString("resource.ToolTipText9");
			addX2AxisButtonTool.SharedProps.Caption = resources.GetString("resource.Caption10");
			addX2AxisButtonTool.SharedProps.Category = resources.GetString("resource.Category10");
			addX2AxisButtonTool.SharedProps.CustomizerCaption = resources.GetString("resource.CustomizerCaption10");
			addX2AxisButtonTool.SharedProps.CustomizerDescription = resources.GetString("resource.CustomizerDescription10");
			addX2AxisButtonTool.SharedProps.ToolTipText = resources.GetString("resource.ToolTipText10");
			addY2AxisButtonTool.SharedProps.Caption = resources.GetString("resource.Caption11");
			addY2AxisButtonTool.SharedProps.Category = resources.GetString("resource.Category11");
			addY2AxisButtonTool.SharedProps.CustomizerCaption = resources.GetString("resource.CustomizerCaption11");
			addY2AxisButtonTool.SharedProps.CustomizerDescription = resources.GetString("resource.CustomizerDescription11");
			addY2AxisButtonTool.SharedProps.ToolTipText = resources.GetString("resource.ToolTipText11");
			// Although it adds a series, addBoxSetSeriesButtonTool uses suffix 12, after the axis
			// buttons. This matches its place last in declaration and last in the Tools array.
			addBoxSetSeriesButtonTool.SharedProps.Caption = resources.GetString("resource.Caption12");
			addBoxSetSeriesButtonTool.SharedProps.Category = resources.GetString("resource.Category12");
			addBoxSetSeriesButtonTool.SharedProps.CustomizerCaption = resources.GetString("resource.CustomizerCaption12");
			addBoxSetSeriesButtonTool.SharedProps.CustomizerDescription = resources.GetString("resource.CustomizerDescription12");
			addBoxSetSeriesButtonTool.SharedProps.ToolTipText = resources.GetString("resource.ToolTipText12");
			// The thirteen tools go into the manager's Tools collection in their declaration
			// order. The two popup menu tools are added as ordinary members of that same flat
			// list, alongside the buttons.
			this.ultraToolbarsManager1.Tools.AddRange(new Infragistics.Win.UltraWinToolbars.ToolBase[] {
									addSeriesPopupMenuTool,
									addNumericSeriesButtonTool,
									addXYSeriesButtonTool,
									addXYZSeriesButtonTool,
									addNumericTimeSeriesButtonTool,
									addCandleSeriesButtonTool,
									addGanttSeriesButtonTool,
									addAxisPopupMenuTool,
									addXAxisButtonTool,
									addYAxisButtonTool,
									addX2AxisButtonTool,
									addY2AxisButtonTool,
									addBoxSetSeriesButtonTool});
			// ToolClick is attached to the manager, not to individual tools, so clicks on any of
			// the tools added above arrive at ultraToolbarsManager1_ToolClick. The clicked tool,
			// and with it its key, is passed in the event arguments.
			this.ultraToolbarsManager1.ToolClick += new Infragistics.Win.UltraWinToolbars.ToolClickEventHandler(this.ultraToolbarsManager1_ToolClick);
			// The four dock areas share one pattern. Each has accessible role Grouping, the system
			// Control and ControlText colors fixed in code, a DockedPosition matching its name,
			// and ToolbarsManager set to ultraToolbarsManager1. Everything else comes from
			// resources under the area's own name.
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Left.AccessibleDescription = resources.GetString("_CompositeChartWizardPane_Toolbars_Dock_Area_Left.AccessibleDescription");
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Left.AccessibleName = resources.GetString("_CompositeChartWizardPane_Toolbars_Dock_Area_Left.AccessibleName");
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Left.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Left.Anchor")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Left.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Left.BackgroundImage")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Left.Enabled = ((bool)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Left.Enabled")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Left.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Left.ImeMode")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Left.Location = ((System.Drawing.Point)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Left.Location")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Left.Name = "_CompositeChartWizardPane_Toolbars_Dock_Area_Left";
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Left.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Left.RightToLeft")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Left.Size = ((System.Drawing.Size)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Left.Size")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Left.Text = resources.GetString("_CompositeChartWizardPane_Toolbars_Dock_Area_Left.Text");
			// Setting ToolbarsManager ties this left area to ultraToolbarsManager1. The right, top
			// and bottom areas below are tied to the same manager in the same way.
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Left.ToolbarsManager = this.ultraToolbarsManager1;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Left.Visible = ((bool)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Left.Visible")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Right.AccessibleDescription = resources.GetString("_CompositeChartWizardPane_Toolbars_Dock_Area_Right.AccessibleDescription");
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Right.AccessibleName = resources.GetString("_CompositeChartWizardPane_Toolbars_Dock_Area_Right.AccessibleName");
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Right.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Right.Anchor")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Right.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Right.BackgroundImage")));
			// The right area differs from the left only in DockedPosition and in the resource keys
			// it reads.
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Right.Enabled = ((bool)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Right.Enabled")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Right.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Right.ImeMode")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Right.Location = ((System.Drawing.Point)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Right.Location")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Right.Name = "_CompositeChartWizardPane_Toolbars_Dock_Area_Right";
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Right.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Right.RightToLeft")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Right.Size = ((System.Drawing.Size)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Right.Size")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Right.Text = resources.GetString("_CompositeChartWizardPane_Toolbars_Dock_Area_Right.Text");
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Right.ToolbarsManager = this.ultraToolbarsManager1;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Right.Visible = ((bool)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Right.Visible")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Top.AccessibleDescription = resources.GetString("_CompositeChartWizardPane_Toolbars_Dock_Area_Top.AccessibleDescription");
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Top.AccessibleName = resources.GetString("_CompositeChartWizardPane_Toolbars_Dock_Area_Top.AccessibleName");
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Top.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Top.Anchor")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Top.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Top.BackgroundImage")));
			// The top area follows the same pattern with DockedPosition.Top.
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Top.Enabled = ((bool)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Top.Enabled")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Top.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Top.ImeMode")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Top.Location = ((System.Drawing.Point)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Top.Location")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Top.Name = "_CompositeChartWizardPane_Toolbars_Dock_Area_Top";
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Top.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Top.RightToLeft")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Top.Size = ((System.Drawing.Size)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Top.Size")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Top.Text = resources.GetString("_CompositeChartWizardPane_Toolbars_Dock_Area_Top.Text");
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Top.ToolbarsManager = this.ultraToolbarsManager1;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Top.Visible = ((bool)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Top.Visible")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.AccessibleDescription = resources.GetString("_CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.AccessibleDescription");
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.AccessibleName = resources.GetString("_CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.AccessibleName");
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.Anchor")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.BackgroundImage")));
			// The bottom area completes the four edges with DockedPosition.Bottom.
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.Enabled = ((bool)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.Enabled")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.ImeMode")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.Location = ((System.Drawing.Point)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.Location")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.Name = "_CompositeChartWizardPane_Toolbars_Dock_Area_Bottom";
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.RightToLeft")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.Size = ((System.Drawing.Size)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.Size")));
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.Text = resources.GetString("_CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.Text");
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.ToolbarsManager = this.ultraToolbarsManager1;
			this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.Visible = ((bool)(resources.GetObject("_CompositeChartWizardPane_Toolbars_Dock_Area_Bottom.Visible")));
			// The pane's own properties use the "$this." key prefix instead of a control name. Its
			// value-typed entries, such as Anchor, Enabled, TabIndex and Visible, must exist for
			// the same unboxing reason as the controls'.
			this.AccessibleDescription = resources.GetString("$this.AccessibleDescription");
			this.AccessibleName = resources.GetString("$this.AccessibleName");
			this.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("$this.Anchor")));
			this.AutoScroll = ((bool)(resources.GetObject("$this.AutoScroll")));
			this.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMargin")));
			this.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMinSize")));
			// The pane's background is fixed to the system Window color in code, the same color as
			// ultraTabControl5 and legendsListbox.
			this.BackColor = System.Drawing.SystemColors.Window;
			this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
			// Child order matters for docking, because WinForms lays docked children out from the
			// last in the collection to the first. The four dock areas listed after
			// ultraTabControl1 therefore claim their edges first. If the resources dock
			// ultraTabControl1 as Fill, being first means it receives only the space the toolbar
			// areas leave.
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
									this.ultraTabControl1,
									this._CompositeChartWizardPane_Toolbars_Dock_Area_Left,
									this._CompositeChartWizardPane_Toolbars_Dock_Area_Right,
									this._CompositeChartWizardPane_Toolbars_Dock_Area_Top,
									this._CompositeChartWizardPane_Toolbars_Dock_Area_Bottom});
			this.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("$this.Dock")));
			this.Enabled = ((bool)(resources.GetObject("$this.Enabled")));
			this.Font = ((System.Drawing.Font)(resources.GetObject("$this.Font")));
			this.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("$this.ImeMode")));
			this.Location = ((System.Drawing.Point)(resources.GetObject("$this.Location")));
			// The pane's Name is a literal in code, as with every control in this method, so it
			// does not follow the resource file.
			this.Name = "CompositeChartWizardPane";
			this.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("$this.RightToLeft")));
			this.Size = ((System.Drawing.Size)(resources.GetObject("$this.Size")));
			this.TabIndex = ((int)(resources.GetObject("$this.TabIndex")));
			this.Visible = ((bool)(resources.GetObject("$this.Visible")));
			// CompositeChartWizardPane_Load is attached after every pane property has been set.
			// When the pane loads, all values applied in this method are already in place.
			this.Load += new System.EventHandler(this.CompositeChartWizardPane_Load);
			// From here, each suspended control resumes layout and each ISupportInitialize
			// component ends its initialization. Passing false resumes layout logic without
			// running pending layout requests at once, and the pane's own ResumeLayout at the end
			// also uses false.
			this.ultraTabPageControl9.ResumeLayout(false);
			this.ultraTabPageControl10.ResumeLayout(false);
			// After this page resumes, four axis editors end initialization. EndInit lets an
			// ISupportInitialize component apply any work it deferred since its BeginInit.
			this.ultraTabPageControl6.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.axisSetLabelAxisTypeEditor)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.axisDataTypeEditor)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.axisOrientationEditor)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.axisExtentEditor)).EndInit();
			this.ultraTabPageControl7.ResumeLayout(false);
			this.ultraTabPageControl8.ResumeLayout(false);
			// After ultraTabPageControl15 resumes, seriesLabelEditor ends its initialization.
			this.ultraTabPageControl15.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.seriesLabelEditor)).EndInit();
			this.ultraTabPageControl19.ResumeLayout(false);
			// Two panels resume between pages 19 and 11, with no editors ending initialization in
			// between.
			this.panel6.ResumeLayout(false);
			this.panel7.ResumeLayout(false);
			// ultraTabPageControl11 is followed by chartLayerChartTypeEditor. Then
			// ultraTabPageControl13 is followed by four chart layer editors, for the Y2 axis, the
			// chart area, the X axis and the Y axis.
			this.ultraTabPageControl11.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.chartLayerChartTypeEditor)).EndInit();
			this.ultraTabPageControl13.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.chartLayerAxisY2Editor)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chartLayerChartAreaEditor)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chartLayerAxisXEditor)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chartLayerAxisYEditor)).EndInit();
			this.ultraTabPageControl14.ResumeLayout(false);
			this.ultraTabPageControl12.ResumeLayout(false);
			// The three pages of ultraTabControl5 resume in the same order as its tabs, 17, 16 and
			// 18. This happens well before that tab control itself ends initialization further
			// down.
			this.ultraTabPageControl17.ResumeLayout(false);
			this.ultraTabPageControl16.ResumeLayout(false);
			this.ultraTabPageControl18.ResumeLayout(false);
			// Each page of ultraTabControl1 now closes with one pattern: resume the page, end its
			// inner tab control's initialization, resume that tab control, then resume its group
			// box and panel. The pages come in tab order, 1, 5, 3, 2 and 4, giving
			// chartAreasTabControl, ultraTabControl2, ultraTabControl4, chartLayerTabControl and
			// ultraTabControl5.
			this.ultraTabPageControl1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.chartAreasTabControl)).EndInit();
			this.chartAreasTabControl.ResumeLayout(false);
			this.groupBox1.ResumeLayout(false);
			this.panel1.ResumeLayout(false);
			this.ultraTabPageControl5.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ultraTabControl2)).EndInit();
			this.ultraTabControl2.ResumeLayout(false);
			this.groupBox3.ResumeLayout(false);
			this.panel2.ResumeLayout(false);
			this.ultraTabPageControl3.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ultraTabControl4)).EndInit();
			this.ultraTabControl4.ResumeLayout(false);
			this.groupBox4.ResumeLayout(false);
			this.panel4.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ultraGrid1)).EndInit();
			// The group for page 3 ended with ultraGrid1's EndInit, the only grid closed in this
			// block, before this group for page 2 begins.
			this.ultraTabPageControl2.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.chartLayerTabControl)).EndInit();
			this.chartLayerTabControl.ResumeLayout(false);
			this.groupBox2.ResumeLayout(false);
			this.panel3.ResumeLayout(false);
			// The legends page closes last among ultraTabControl1's pages. It is followed by
			// ultraTabControl5, groupBox5 and panel5, the same controls configured at the start of
			// this method.
			this.ultraTabPageControl4.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ultraTabControl5)).EndInit();
			this.ultraTabControl5.ResumeLayout(false);
			this.groupBox5.ResumeLayout(false);
			this.panel5.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
			// ultraTabControl1 ends initialization only after all of its pages and their inner tab
			// controls are done. Then it and its shared controls page resume layout.
			this.ultraTabControl1.ResumeLayout(false);
			this.ultraTabSharedControlsPage1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ultraToolbarsManager1)).EndInit();
			// The pane resumes layout last. By then ultraToolbarsManager1 has ended
			// initialization, just above, with its full tool collection and all four dock areas
			// already assigned.
			this.ResumeLayout(false);
		}
	}
}
