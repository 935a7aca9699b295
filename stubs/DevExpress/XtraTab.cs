// Stand-in for the DevExpress control library, written from its callers: tab pages.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraTab {
	/// <summary>
	/// A page of an XtraTabControl; its Text is the caption of its tab.
	/// </summary>
	public class XtraTabPage : Panel {
		private bool mPageEnabled = true;

		internal readonly ToolStripButton Tab = new ToolStripButton();

		/// <summary>
		/// Whether the page's tab can be clicked.
		/// </summary>
		public bool PageEnabled {
			get { return mPageEnabled; }
			set { mPageEnabled = value; Tab.Enabled = value; }
		}

		protected override void OnTextChanged(EventArgs e) {
			base.OnTextChanged(e);
			Tab.Text = Text;
		}
	}

	/// <summary>
	/// Shows the selected one of its pages under a row of tabs. A SelectedPageChanging handler
	/// may cancel a change of page.
	/// </summary>
	public class XtraTabControl : ScrollableControl, ISupportInitialize {
		private readonly ToolStrip mTabs = new ToolStrip { Dock = DockStyle.Top, GripStyle = ToolStripGripStyle.Hidden };
		private XtraTabPage mSelectedTabPage;

		public XtraTabControl() {
			TabPages = new ItemCollection<XtraTabPage>(ShowPages);
			Controls.Add(mTabs);
		}

		public event EventHandler<TabPageChangingEventArgs> SelectedPageChanging;
		public event EventHandler<TabPageChangedEventArgs> SelectedPageChanged;

		public ItemCollection<XtraTabPage> TabPages { get; }

		public XtraTabPage SelectedTabPage {
			get { return mSelectedTabPage; }
			set {
				if (value == mSelectedTabPage) {
					return;
				}
				TabPageChangingEventArgs changing = new TabPageChangingEventArgs(value);
				SelectedPageChanging?.Invoke(this, changing);
				if (changing.Cancel) {
					return;
				}
				mSelectedTabPage = value;
				ShowPages();
				SelectedPageChanged?.Invoke(this, new TabPageChangedEventArgs(value));
			}
		}

		private void ShowPages() {
			foreach (XtraTabPage page in TabPages) {
				if (page.Parent != this) {
					Controls.Add(page);
					mTabs.Items.Add(page.Tab);
					page.Tab.Click += (sender, e) => SelectedTabPage = page;
				}
				page.Visible = page == mSelectedTabPage;
				page.Tab.Checked = page == mSelectedTabPage;
			}
			PerformLayout();
		}

		protected override void OnLayout(LayoutEventArgs levent) {
			base.OnLayout(levent);
			foreach (XtraTabPage page in TabPages) {
				page.Bounds = new Rectangle(0, mTabs.Height, Width, Math.Max(0, Height - mTabs.Height));
			}
		}

		public void BeginInit() {
		}

		public void EndInit() {
		}
	}

	public class TabPageChangingEventArgs : CancelEventArgs {
		internal TabPageChangingEventArgs(XtraTabPage page) {
			Page = page;
		}

		public XtraTabPage Page { get; }
	}

	public class TabPageChangedEventArgs : EventArgs {
		internal TabPageChangedEventArgs(XtraTabPage page) {
			Page = page;
		}

		public XtraTabPage Page { get; }
	}
}
