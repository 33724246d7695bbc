/*
 * Drives the data-label part of the chart wizard pane, where check box 9 toggles one chart text
 * entry, keyed by row and column -2, in the ChartText collection of the preview chart's appearance
 * object for the current type. TColl finds that collection by reflection from ChartType, and
 * DataLabels searches it for the -2/-2 entry. UpdateChartText adds, replaces or removes that entry
 * and redraws the chart. UpdateCheckboxes works the other way, setting the check box, format
 * string and help label from what the chart already holds. The other members set fonts, the legend
 * position and tab help text.
 */
namespace Infragistics.UltraChart.Design
{
    #region Using directives

    using System;
    using System.Drawing;
    using System.Collections;
    using System.ComponentModel;
    using System.Windows.Forms;
    using System.Reflection;
    using System.Text.RegularExpressions;

    using Infragistics.Shared;
    using Infragistics.Win.UltraWinChart;
    using Infragistics.Win;
    using Infragistics.Win.Layout;
    using Infragistics.UltraChart.Resources;
    using Infragistics.UltraChart.Resources.Appearance;
    using Infragistics.Win.UltraWinGrid;
    using Infragistics.Win.UltraWinEditors;
    using Infragistics.UltraChart.Shared.Styles;

    #endregion

    public partial class ChartWizardPane : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Sets Bottom on every CheckedChanged, so the legend moves below the plot even when this
        /// button becomes unchecked.
        /// </summary>
        private void radioButton4_CheckedChanged(object sender, System.EventArgs e)
        {
            this.ultraChart1.Legend.Location = LegendLocation.Bottom;
        }

        /// <summary>
        /// Both fonts are built before any control is touched, so a size resource that float.Parse
        /// cannot read throws FormatException and leaves all fonts unchanged.
        /// </summary>
        private void LoadSettings()
        {
            Font listBoxFont = new Font(SR.GetString("SR_ListBoxFontName"), float.Parse(SR.GetString("SR_ListBoxFontSize")));
            Font textFont = new Font(SR.GetString("SR_TextFontName"), float.Parse(SR.GetString("SR_TextFontSize")));

            this.label1.Font = label3.Font = label4.Font =
                newLabelControl1.Font = newLabelControl2.Font = newLabelControl3.Font = newLabelControl4.Font = newLabelControl5.Font = newLabelControl6.Font =
                newLabelControl7.Font = newLabelControl8.Font = newLabelControl9.Font = newLabelControl12.Font = newLabelControl13.Font = newLabelControl14.Font =
                textFont;

            this.listBox1.Font = this.listBox2.Font = this.listBox3.Font = this.listBox4.Font = listBoxFont;

            // change the background color of the tab container
            this.tabControl1.BackColor = Color.White;
        }

        /// <summary>
        /// Check boxes 9 to 12 all rebuild the data label, but UpdateChartText reads only
        /// checkBox9's state.
        /// </summary>
        private void checkBox9_CheckedChanged(object sender, System.EventArgs e)
        {
            this.UpdateChartText();
        }

        private void checkBox10_CheckedChanged(object sender, System.EventArgs e)
        {
            this.UpdateChartText();
        }

        private void checkBox11_CheckedChanged(object sender, System.EventArgs e)
        {
            this.UpdateChartText();
        }

        private void checkBox12_CheckedChanged(object sender, System.EventArgs e)
        {
            this.UpdateChartText();
        }

        /// <summary>
        /// Each pattern matches a tag such as &lt;DATA_VALUE&gt; or &lt;DATA_VALUE:00.00&gt;,
        /// allowing spaces inside the brackets and an optional colon-prefixed format. The percent
        /// pattern also needs a % right after the closing bracket.
        /// </summary>
        private void InitLabelsSection()
        {
            this.datValFormat =     new Regex("<\\s*DATA_VALUE\\s*(:.+)?\\s*>");		
            this.rowLabelFormat =   new Regex("<\\s*ROW_LABEL\\s*(:.+)?\\s*>");		 
            this.colLabelFormat =   new Regex("<\\s*COLUMN_LABEL\\s*(:.+)?\\s*>");	
            this.percentFormat =    new Regex("<\\s*PERCENT_VALUE\\s*(:.+)?\\s*>%");

            this.UpdateCheckboxes();
        }

        private void UpdateCheckboxes()
        {
            // The box is checked only when a -2/-2 data label already exists, and only then does
            // FormatString take that label's ItemFormatString.
            this.checkBox9.Checked =checkBox9.Checked = this.DataLabels != null;
            if (checkBox9.Checked)
            {
                this.FormatString = this.DataLabels.ItemFormatString;

                // This runs only while the box is checked, so otherwise label4 keeps its previous
                // Enabled value, which the help text below follows.
                label4.Enabled = checkBox9.Enabled = (this.TColl != null);
            }
            if (this.label4.Enabled)
            {
                this.label4.Text = SR.GetString("DS_DataLabels_Text");
            }
            else
            {
                this.label4.Text = SR.GetString("DS_DataLabels_Text_NotApplicable");
            }

        }

        /// <summary>
        /// When checked, it reuses the existing -2/-2 label or creates one bound to ultraChart1,
        /// sets its format and visibility, then swaps it into the collection. When unchecked, it
        /// removes the label and redraws.
        /// </summary>
        private void UpdateChartText()
        {
            ChartTextCollection chartTextCol = this.TColl;
            ChartTextAppearance dataLabel = this.DataLabels;
            if (checkBox9.Checked)
            {
                if (dataLabel == null)
                {
                    // Row and Column of -2 mark this entry as the data label, which is how
                    // DataLabels finds it again.
                    dataLabel = new ChartTextAppearance();
                    dataLabel.SetComponent(this.ultraChart1);
                    dataLabel.Row = -2;
                    dataLabel.Column = -2;
                }
            }
            else
            {
                // Unchecking removes the label and redraws the chart.
                if (dataLabel != null) chartTextCol.Remove(dataLabel);
                ((IChartComponent)this.ultraChart1).Invalidate(Infragistics.UltraChart.Shared.Styles.CacheLevel.Data);
                return;
            }

            // Each pass overwrites the format, so any custom format on a reused label becomes the
            // DATA_VALUE token with format 00.00.
            dataLabel.ItemFormatString = "<DATA_VALUE:00.00>";
            dataLabel.Visible = true;

            if (chartTextCol != null)
            {
                // Matches are gathered first and removed in a second loop, because removing items
                // while foreach walks the same collection can break the enumeration. Clearing
                // every matching entry before the Add keeps repeated calls from stacking
                // duplicates.
                ArrayList arr = new ArrayList();
                foreach (ChartTextAppearance ap in chartTextCol)
                {
                    if (ap.Match(dataLabel.Row, dataLabel.Column))
                    {
                        arr.Add(ap);
                    }
                }
                foreach (ChartTextAppearance ap in arr)
                {
                    chartTextCol.Remove(ap);
                }
                if (checkBox9.Checked)
                    chartTextCol.Add(dataLabel);

            }
            ((IChartComponent)this.ultraChart1).Invalidate(Infragistics.UltraChart.Shared.Styles.CacheLevel.Data);
        }

        /// <summary>
        /// Changes help text for SelectedTabChanged event.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void axisWizardTabControl_SelectedTabChanged(object sender, Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs e)
        {
            // Setting the help label text based on selected tab.
            if (this.axisWizardTabControl.SelectedTab == this.axisWizardTabControl.Tabs[0])
            {
                // Tab 0 shows the format-string help and tab 1 the grid help; any other tab leaves
                // label5 unchanged.
                label5.Text = SR.GetString("DS_CorrectFormatString");
            }
            else if (this.axisWizardTabControl.SelectedTab == this.axisWizardTabControl.Tabs[1])
            {
                label5.Text = SR.GetString("DS_AdjustGrid");
            }
        }

        #region Styler Properties

        /// <summary>
        /// returns the DataLabel for the current chart type.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ChartTextAppearance DataLabels
        {
            // Returns the first entry whose Match(-2, -2) is true, re-bound to ultraChart1 on each
            // read. It returns null when no such entry exists or the chart type has no collection.
            get
            {
                ChartTextAppearance dataLabel = null;
                ChartTextCollection chartTextCol = this.TColl;
                if (chartTextCol != null)
                {
                    foreach (ChartTextAppearance ap in chartTextCol)
                    {
                        if (ap.Match(-2, -2))
                        {
                            dataLabel = ap;
                            break;
                        }
                    }
                    if (dataLabel != null)
                        dataLabel.SetComponent(this.ultraChart1);
                }
                return dataLabel;
            }
        }

        /// <summary>
        /// returns the chart Text Collection for the current chart type.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ChartTextCollection TColl
        {
            // ultraChart1 must have a property named exactly like the ChartType value, and that
            // object must have a ChartText property. A missing property, a null value or any
            // exception yields null.
            get
            {
                ChartTextCollection ctc = null;
                try
                {
                    Infragistics.UltraChart.Shared.Styles.ChartType Ct;
                   
                    // For example, CandleChart reads ultraChart1.AreaChart.ChartText and OHLCChart
                    // reads the LineChart one. Radar, radial gauge and funnel charts return null,
                    // so data labels are not applicable to them.
                    switch (this.ChartType)
                    {
                        case Infragistics.UltraChart.Shared.Styles.ChartType.CandleChart: Ct = Infragistics.UltraChart.Shared.Styles.ChartType.AreaChart; break;
                        case Infragistics.UltraChart.Shared.Styles.ChartType.OHLCChart: Ct = Infragistics.UltraChart.Shared.Styles.ChartType.LineChart; break;
                        case Infragistics.UltraChart.Shared.Styles.ChartType.RadarChart:
                        case Infragistics.UltraChart.Shared.Styles.ChartType.RadialGauge:
                        case Infragistics.UltraChart.Shared.Styles.ChartType.FunnelChart:
                            return null;
                        default:
                            Ct = this.ChartType;
                            break;
                    }

                    PropertyInfo pinfo = ultraChart1.GetType().GetProperty(Ct.ToString());
                    if (pinfo != null)
                    {
                        object propVal = pinfo.GetValue(ultraChart1, BindingFlags.FlattenHierarchy, null, null, null);
                        if (propVal != null)
                        {
                            PropertyInfo propInfo = propVal.GetType().GetProperty("ChartText");
                            if (propInfo != null)
                            {
                                object val = propInfo.GetValue(propVal, BindingFlags.FlattenHierarchy, null, null, null);
                                // A ChartText value of another type makes this cast throw, which
                                // the empty catch turns into a null result.
                                if (val != null) ctc = (ChartTextCollection)val;
                            }
                        }
                    }
                }
                catch { }
                return ctc;
            }
        }

        /// <summary>
        /// Forwards the preview chart's current type, which TColl uses to choose the appearance
        /// property.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public Infragistics.UltraChart.Shared.Styles.ChartType ChartType
        {
            get
            {
                return ultraChart1.ChartType;
            }
        }

        #endregion

        #region AxisSettings class

		/// <summary>
		/// Pairs display text with a property name; ToString returns Text, so list controls show
		/// that text.
		/// </summary>
		public class AxisSettings
		{
			private string _Text;
			private string _Property;

			public AxisSettings(string text,string prop)
			{
				this._Property=prop;
				this._Text=text;
			}

			public string Text
			{
				get { return _Text;}
				set{ _Text = value;}
			}

			public string Property
			{
				get { return _Property; }
				set { _Property = value; }
			}

			public override string ToString()
			{
				return _Text;
			}
		}

        #endregion

        /// <summary>
        /// Being static, one table is shared by every pane instance; it starts as null.
        /// </summary>
        private static Hashtable surrogateTableData = null;
    }
}
