// Stand-in for the DevExpress control library, written from its callers: the data grid.
// The GridView reads the rows of the GridControl's DataSource (a list, a DataTable or a
// BindingSource) through a CurrencyManager, so its focused row is the source's current item.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid {
	/// <summary>
	/// Shows the rows of DataSource as its MainView lays them out.
	/// </summary>
	public class GridControl : ScrollableControl, ISupportInitialize {
		private object mDataSource;
		private BaseView mMainView;
		private bool mInitializing;

		internal readonly DataGridView Table = new DataGridView {
			Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false,
			AllowUserToResizeRows = false, MultiSelect = false, SelectionMode = DataGridViewSelectionMode.FullRowSelect,
			RowHeadersVisible = false, AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
		};

		public GridControl() {
			ViewCollection = new ItemCollection<BaseView>(null);
			Controls.Add(Table);
			Table.DoubleClick += (sender, e) => OnDoubleClick(e);
			Table.CurrentCellChanged += (sender, e) => (mMainView as GridView)?.TableFocusChanged();
		}

		public ItemCollection<BaseView> ViewCollection { get; }

		public object DataSource {
			get { return mDataSource; }
			set { mDataSource = value; Bind(); }
		}

		public BaseView MainView {
			get { return mMainView; }
			set { mMainView = value; value.GridControl = this; }
		}

		/// <summary>
		/// Shows the rows again, for a DataSource that does not tell of its changes.
		/// </summary>
		public void RefreshDataSource() {
			Bind();
		}

		private void Bind() {
			if (!mInitializing) {
				(mMainView as GridView)?.Bind(mDataSource);
			}
		}

		protected override void OnContextMenuStripChanged(EventArgs e) {
			base.OnContextMenuStripChanged(e);
			Table.ContextMenuStrip = ContextMenuStrip;
		}

		public void BeginInit() {
			mInitializing = true;
		}

		public void EndInit() {
			mInitializing = false;
			Bind();
		}
	}
}

namespace DevExpress.XtraGrid.Columns {
	/// <summary>
	/// A column shows the FieldName property of each row. It is visible while VisibleIndex is 0 or
	/// more; visible columns stand in VisibleIndex order and share the grid's width by Width.
	/// </summary>
	public class GridColumn {
		public string Name { get; set; }
		public string FieldName { get; set; }
		public string Caption { get; set; }
		public int Width { get; set; }
		public int VisibleIndex { get; set; } = -1;

		public bool Visible {
			get { return VisibleIndex >= 0; }
			set {
				if (value != Visible) {
					VisibleIndex = value ? int.MaxValue : -1;
				}
			}
		}
	}
}

namespace DevExpress.XtraGrid.Views.Base {
	public class BaseView : Component, ISupportInitialize {
		public string Name { get; set; }
		public GridControl GridControl { get; set; }

		public void BeginInit() {
		}

		public void EndInit() {
		}
	}

	public class FocusedRowChangedEventArgs : EventArgs {
	}
}

namespace DevExpress.XtraGrid.Views.Grid {
	public enum DrawFocusRectStyle { Default, None }

	public class OptionsBehavior {
		public bool Editable { get; set; }
	}

	/// <summary>
	/// With AutoFocusNewRow a row added to the source gets the focus.
	/// </summary>
	public class OptionsNavigation {
		public bool AutoFocusNewRow { get; set; }
	}

	public class OptionsSelection {
		public bool EnableAppearanceFocusedCell { get; set; }
	}

	public class OptionsView {
		public bool ShowAutoFilterRow { get; set; }
		public bool ShowGroupPanel { get; set; }
	}

	/// <summary>
	/// Rows in the source's own order: a row handle is the row's index in the source, and the
	/// focused row is the source's current item.
	/// </summary>
	public class GridView : BaseView {
		private readonly BindingContext mContext = new BindingContext();
		private CurrencyManager mRows;
		private List<GridColumn> mShownColumns = new List<GridColumn>();
		private int mReportedRowHandle = -1;
		private bool mShowing;

		public GridView() {
			Columns = new ItemCollection<GridColumn>(null);
		}

		public event EventHandler<FocusedRowChangedEventArgs> FocusedRowChanged;

		public ItemCollection<GridColumn> Columns { get; }
		public BorderStyles BorderStyle { get; set; }
		public DrawFocusRectStyle FocusRectStyle { get; set; }
		public OptionsBehavior OptionsBehavior { get; } = new OptionsBehavior();
		public OptionsNavigation OptionsNavigation { get; } = new OptionsNavigation();
		public OptionsSelection OptionsSelection { get; } = new OptionsSelection();
		public OptionsView OptionsView { get; } = new OptionsView();

		public int RowCount {
			get { return mRows == null ? 0 : mRows.Count; }
		}

		/// <summary>
		/// The focused row, or -1 when there are no rows.
		/// </summary>
		public int FocusedRowHandle {
			get { return RowCount > 0 ? mRows.Position : -1; }
			set {
				if (value >= 0 && value < RowCount) {
					mRows.Position = value;
				}
			}
		}

		/// <summary>
		/// The DataRow behind a row of a DataTable source, or null.
		/// </summary>
		public DataRow GetDataRow(int rowHandle) {
			if (rowHandle < 0 || rowHandle >= RowCount) {
				return null;
			}
			DataRowView row = mRows.List[rowHandle] as DataRowView;
			return row == null ? null : row.Row;
		}

		public DataRow GetFocusedDataRow() {
			return GetDataRow(FocusedRowHandle);
		}

		internal void Bind(object dataSource) {
			if (mRows != null) {
				mRows.ListChanged -= OnListChanged;
				mRows.PositionChanged -= OnPositionChanged;
			}
			ICurrencyManagerProvider provider = dataSource as ICurrencyManagerProvider;
			mRows = dataSource == null ? null : provider != null ? provider.CurrencyManager : (CurrencyManager)mContext[dataSource];
			if (mRows != null) {
				mRows.Refresh();
				mRows.ListChanged += OnListChanged;
				mRows.PositionChanged += OnPositionChanged;
			}
			DataGridView table = GridControl.Table;
			mShowing = true;
			table.Rows.Clear();
			table.Columns.Clear();
			mShownColumns = Columns.Where(c => c.Visible).OrderBy(c => c.VisibleIndex).ToList();
			foreach (GridColumn column in mShownColumns) {
				table.Columns.Add(new DataGridViewTextBoxColumn {
					HeaderText = string.IsNullOrEmpty(column.Caption) ? column.FieldName : column.Caption,
					FillWeight = column.Width > 0 ? column.Width : 100,
					SortMode = DataGridViewColumnSortMode.NotSortable
				});
			}
			mShowing = false;
			ShowRows();
		}

		private void OnListChanged(object sender, ListChangedEventArgs e) {
			ShowRows();
			if (e.ListChangedType == ListChangedType.ItemAdded && OptionsNavigation.AutoFocusNewRow) {
				FocusedRowHandle = e.NewIndex;
			}
		}

		private void OnPositionChanged(object sender, EventArgs e) {
			ShowFocus();
		}

		private void ShowRows() {
			DataGridView table = GridControl.Table;
			mShowing = true;
			table.Rows.Clear();
			if (table.Columns.Count > 0) {
				PropertyDescriptorCollection fields = mRows?.GetItemProperties();
				for (int i = 0; i < RowCount; i++) {
					object row = mRows.List[i];
					table.Rows.Add(mShownColumns.Select(c => fields.Find(c.FieldName, true)?.GetValue(row)).ToArray());
				}
			}
			mShowing = false;
			ShowFocus();
		}

		/// <summary>
		/// Moves the table's current row to the focused row and reports a change of focus.
		/// </summary>
		private void ShowFocus() {
			DataGridView table = GridControl.Table;
			int handle = FocusedRowHandle;
			if (handle >= 0 && handle < table.Rows.Count && table.CurrentCell?.RowIndex != handle) {
				mShowing = true;
				table.CurrentCell = table[0, handle];
				mShowing = false;
			}
			if (handle != mReportedRowHandle) {
				mReportedRowHandle = handle;
				FocusedRowChanged?.Invoke(this, new FocusedRowChangedEventArgs());
			}
		}

		internal void TableFocusChanged() {
			DataGridViewCell cell = GridControl.Table.CurrentCell;
			if (!mShowing && cell != null) {
				FocusedRowHandle = cell.RowIndex;
			}
		}
	}
}
