// Stand-in for BrightIdeasSoftware's ObjectListView (a third-party WinForms list control, not served on NuGet).
// Only what the client uses: each column reads its cell from the row object through AspectGetter or AspectName,
// and a column click sorts by that column unless a BeforeSorting handler cancels it.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

namespace BrightIdeasSoftware
{
    /// <summary>
    /// Fills a details-view ListView from plain objects. SetObjects or a new ModelFilter calls
    /// BuildList, which filters the objects, sorts them by LastSortColumn and fills each row's
    /// cells from OLVColumn.GetValue. A header click flips the order for that column and calls
    /// Sort, where BeforeSorting handlers may cancel or change the column and order before the
    /// rebuild.
    /// </summary>
    public delegate object AspectGetterDelegate(object rowObject);

    public class OLVColumn : ColumnHeader
    {
        public OLVColumn(string title, string aspectName)
        {
            this.Text = title;
            this.AspectName = aspectName;
        }

        /// <summary>Name of the row object's property or field this column shows.</summary>
        public string AspectName { get; set; }

        /// <summary>When set, gives the cell value instead of AspectName.</summary>
        public AspectGetterDelegate AspectGetter { get; set; }

        public object GetValue(object rowObject)
        {
            if (this.AspectGetter != null)
                return this.AspectGetter(rowObject);
            if (rowObject == null || string.IsNullOrEmpty(this.AspectName))
                return null;
            // Only a single property or field name is looked up here, whereas ObjectListView
            // itself also follows dotted aspect names such as "Owner.Name" through nested objects.
            var prop = rowObject.GetType().GetProperty(this.AspectName);
            if (prop != null)
                return prop.GetValue(rowObject, null);
            var field = rowObject.GetType().GetField(this.AspectName);
            return field == null ? null : field.GetValue(rowObject);
        }

        public string GetStringValue(object rowObject)
        {
            object value = this.GetValue(rowObject);
            return value == null ? "" : value.ToString();
        }
    }

    public class OLVListItem : ListViewItem
    {
        public OLVListItem(object rowObject)
        {
            this.RowObject = rowObject;
            this.Tag = rowObject;
        }

        public object RowObject { get; private set; }
    }

    public class BeforeSortingEventArgs : EventArgs
    {
        public BeforeSortingEventArgs(OLVColumn column, SortOrder order)
        {
            this.ColumnToSort = column;
            this.SortOrder = order;
        }

        /// <summary>Set by a handler to stop the sort.</summary>
        public bool Canceled { get; set; }
        public OLVColumn ColumnToSort { get; set; }
        public SortOrder SortOrder { get; set; }
    }

    /// <summary>
    /// This stub carries no data, unlike ObjectListView's class, which holds the edited column, the
    /// row object and the old and new values.
    /// </summary>
    public class CellEditEventArgs : EventArgs
    {
    }

    public interface IModelFilter
    {
        bool Filter(object modelObject);
    }

    /// <summary>A filter that keeps the rows its predicate accepts.</summary>
    public class ModelFilter : IModelFilter
    {
        private readonly Predicate<object> predicate;

        public ModelFilter(Predicate<object> predicate)
        {
            this.predicate = predicate;
        }

        public bool Filter(object modelObject)
        {
            return this.predicate == null || this.predicate(modelObject);
        }
    }

    public class ObjectListView : ListView
    {
        private readonly List<object> objects = new List<object>();
        private IModelFilter modelFilter;

        public ObjectListView()
        {
            this.View = View.Details;
            this.FullRowSelect = true;
        }

        public event EventHandler<BeforeSortingEventArgs> BeforeSorting;

        /// <summary>All row objects, shown or filtered out.</summary>
        public IEnumerable Objects
        {
            get { return this.objects; }
            set { this.SetObjects(value); }
        }

        /// <summary>Rows the filter rejects are hidden; Nothing shows every row.</summary>
        public IModelFilter ModelFilter
        {
            get { return this.modelFilter; }
            set { this.modelFilter = value; this.BuildList(); }
        }

        public OLVColumn LastSortColumn { get; private set; }
        public SortOrder LastSortOrder { get; private set; }

        public void SetObjects(IEnumerable collection)
        {
            this.objects.Clear();
            if (collection != null)
                this.objects.AddRange(collection.Cast<object>());
            this.BuildList();
        }

        public new OLVListItem GetItemAt(int x, int y)
        {
            return base.GetItemAt(x, y) as OLVListItem;
        }

        public void Sort(OLVColumn column, SortOrder order)
        {
            var args = new BeforeSortingEventArgs(column, order);
            if (this.BeforeSorting != null)
                this.BeforeSorting(this, args);
            if (args.Canceled)
                return;
            this.LastSortColumn = args.ColumnToSort;
            this.LastSortOrder = args.SortOrder;
            this.BuildList();
        }

        /// <summary>Rebuilds the rows from the objects: filtered, sorted by the last sort column, one cell per column.</summary>
        public void BuildList()
        {
            IEnumerable<object> rows = this.objects;
            if (this.modelFilter != null)
                rows = rows.Where(this.modelFilter.Filter);
            var column = this.LastSortColumn;
            if (column != null && this.LastSortOrder != SortOrder.None)
            {
                var sorted = rows.ToList();
                sorted.Sort((a, b) => CompareValues(column.GetValue(a), column.GetValue(b)));
                if (this.LastSortOrder == SortOrder.Descending)
                    sorted.Reverse();
                rows = sorted;
            }

            this.BeginUpdate();
            this.Items.Clear();
            foreach (object row in rows)
            {
                var item = new OLVListItem(row);
                for (int i = 0; i < this.Columns.Count; i++)
                {
                    var col = this.Columns[i] as OLVColumn;
                    string text = col == null ? "" : col.GetStringValue(row);
                    if (i == 0)
                        item.Text = text;
                    else
                        item.SubItems.Add(text);
                }
                this.Items.Add(item);
            }
            this.EndUpdate();
        }

        protected override void OnColumnClick(ColumnClickEventArgs e)
        {
            base.OnColumnClick(e);
            var column = this.Columns[e.Column] as OLVColumn;
            if (column == null)
                return;
            bool ascending = column != this.LastSortColumn || this.LastSortOrder != SortOrder.Ascending;
            this.Sort(column, ascending ? SortOrder.Ascending : SortOrder.Descending);
        }

        private static int CompareValues(object x, object y)
        {
            if (x == null || y == null)
                return x == null ? (y == null ? 0 : -1) : 1;
            if (x.GetType() == y.GetType() && x is IComparable)
                return ((IComparable)x).CompareTo(y);
            return string.Compare(x.ToString(), y.ToString(), StringComparison.CurrentCultureIgnoreCase);
        }
    }
}
