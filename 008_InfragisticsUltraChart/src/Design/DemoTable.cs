using System.Data;

namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// Sample data the wizard's preview chart shows for each kind of chart.
	/// </summary>
	internal class DemoTable
	{
		private DemoTable() {}

		/// <summary>
		/// A label column and three series of positive values, five rows.
		/// </summary>
		public static DataTable AllPositive()
		{
			DataTable t = new DataTable("Demo");
			t.Columns.Add("Label", typeof(string));
			t.Columns.Add("Series A", typeof(double));
			t.Columns.Add("Series B", typeof(double));
			t.Columns.Add("Series C", typeof(double));
			t.Rows.Add(new object[] { "Item 1", 25.0, 40.0, 15.0 });
			t.Rows.Add(new object[] { "Item 2", 35.0, 30.0, 25.0 });
			t.Rows.Add(new object[] { "Item 3", 45.0, 20.0, 35.0 });
			t.Rows.Add(new object[] { "Item 4", 30.0, 50.0, 20.0 });
			t.Rows.Add(new object[] { "Item 5", 50.0, 35.0, 30.0 });
			return t;
		}

		/// <summary>
		/// A label column and the given number of value columns, five rows of decreasing values.
		/// </summary>
		public static DataTable Table(int columns)
		{
			DataTable t = new DataTable("Demo");
			t.Columns.Add("Label", typeof(string));
			for (int c = 0; c < columns; c++)
				t.Columns.Add("Value " + (c + 1), typeof(double));
			for (int r = 0; r < 5; r++)
			{
				object[] row = new object[columns + 1];
				row[0] = "Item " + (r + 1);
				for (int c = 0; c < columns; c++)
					row[c + 1] = (double)(10 * (5 - r) + 5 * c);
				t.Rows.Add(row);
			}
			return t;
		}

		/// <summary>
		/// Box chart data: a label and five measured values per row.
		/// </summary>
		public static DataTable BoxChartData
		{
			get
			{
				DataTable t = new DataTable("Box");
				t.Columns.Add("Label", typeof(string));
				for (int c = 0; c < 5; c++)
					t.Columns.Add("Value " + (c + 1), typeof(double));
				t.Rows.Add(new object[] { "Item 1", 10.0, 20.0, 25.0, 30.0, 45.0 });
				t.Rows.Add(new object[] { "Item 2", 15.0, 25.0, 35.0, 40.0, 50.0 });
				t.Rows.Add(new object[] { "Item 3", 5.0, 15.0, 20.0, 30.0, 35.0 });
				return t;
			}
		}
	}
}
