// Stand-in for the UltraWinDataSource part of the component suite's run-time (not to be had here):
// an in-memory data source (a band of columns and its rows) kept in a DataTable, bindable as a list source.
using System;
using System.Collections;
using System.ComponentModel;
using System.Data;

namespace Infragistics.Win.UltraWinDataSource
{
    public class UltraDataColumn
    {
        public UltraDataColumn(string key) { Key = key; DataType = typeof(string); }
        public string Key { get; set; }
        public Type DataType { get; set; }
    }

    public class UltraDataColumnsCollection : IEnumerable
    {
        private readonly UltraDataBand band;
        internal UltraDataColumnsCollection(UltraDataBand band) { this.band = band; }
        public int Count { get { return band.Table.Columns.Count; } }
        public UltraDataColumn Add(string key) { return Add(key, typeof(string)); }
        public UltraDataColumn Add(string key, Type dataType)
        {
            band.Table.Columns.Add(key, dataType);
            return new UltraDataColumn(key) { DataType = dataType };
        }
        public void AddRange(object[] columns)
        {
            foreach (object o in columns)
            {
                UltraDataColumn c = o as UltraDataColumn;
                if (c != null) Add(c.Key, c.DataType);
            }
        }
        public IEnumerator GetEnumerator()
        {
            foreach (DataColumn c in band.Table.Columns) yield return new UltraDataColumn(c.ColumnName) { DataType = c.DataType };
        }
    }

    public class UltraDataBand
    {
        internal readonly DataTable Table = new DataTable("Band 0");
        private readonly UltraDataColumnsCollection columns;
        internal UltraDataBand() { columns = new UltraDataColumnsCollection(this); }
        public string Key { get { return Table.TableName; } set { Table.TableName = value; } }
        public UltraDataColumnsCollection Columns { get { return columns; } }
        public void ResetColumns() { Table.Rows.Clear(); Table.Columns.Clear(); }
    }

    public class UltraDataRow
    {
        private readonly DataRow row;
        internal UltraDataRow(DataRow row) { this.row = row; }
        public object this[string column] { get { return row[column]; } set { row[column] = value ?? DBNull.Value; } }
        public object this[int column] { get { return row[column]; } set { row[column] = value ?? DBNull.Value; } }
        public int Index { get { return row.Table.Rows.IndexOf(row); } }
    }

    public class UltraDataRowsCollection : IEnumerable
    {
        private readonly UltraDataBand band;
        internal UltraDataRowsCollection(UltraDataBand band) { this.band = band; }
        public int Count { get { return band.Table.Rows.Count; } }
        public UltraDataRow this[int index] { get { return new UltraDataRow(band.Table.Rows[index]); } }
        /// <summary>Adds or removes rows at the end so that there are count rows.</summary>
        public void SetCount(int count)
        {
            while (band.Table.Rows.Count > count) band.Table.Rows.RemoveAt(band.Table.Rows.Count - 1);
            while (band.Table.Rows.Count < count) band.Table.Rows.Add(band.Table.NewRow());
        }
        public UltraDataRow Add() { DataRow r = band.Table.NewRow(); band.Table.Rows.Add(r); return new UltraDataRow(r); }
        public UltraDataRow Add(object[] values) { return new UltraDataRow(band.Table.Rows.Add(values)); }
        public void Clear() { band.Table.Rows.Clear(); }
        public IEnumerator GetEnumerator() { foreach (DataRow r in band.Table.Rows) yield return new UltraDataRow(r); }
    }

    /// <summary>An in-memory data source; binds as the DataTable view of its band.</summary>
    public class UltraDataSource : Component, IListSource, ISupportInitialize
    {
        private readonly UltraDataBand band = new UltraDataBand();
        private readonly UltraDataRowsCollection rows;
        public UltraDataSource() { rows = new UltraDataRowsCollection(band); }
        public UltraDataSource(IContainer container) : this() { if (container != null) container.Add(this); }
        public UltraDataBand Band { get { return band; } }
        public UltraDataRowsCollection Rows { get { return rows; } }
        public bool ContainsListCollection { get { return false; } }
        public IList GetList() { return band.Table.DefaultView; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
