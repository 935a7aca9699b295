// Stand-in for the DevExpress control library, written from its callers: forms, panels, labels,
// buttons and lists.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors {
	public class XtraForm : Form {
		public XtraForm() {
			Appearance = new AppearanceObject(this);
		}

		public AppearanceObject Appearance { get; }
	}

	public class XtraUserControl : UserControl {
		public XtraUserControl() {
			Appearance = new AppearanceObject(this);
		}

		public AppearanceObject Appearance { get; }

		/// <summary>
		/// Lays out again once created: Mono skips the layout of a control resized before that.
		/// </summary>
		protected override void OnCreateControl() {
			base.OnCreateControl();
			PerformLayout();
		}
	}

	/// <summary>
	/// A panel drawn with a one-pixel border unless BorderStyle is NoBorder.
	/// </summary>
	public class PanelControl : ScrollableControl, ISupportInitialize {
		private BorderStyles mBorderStyle;

		public PanelControl() {
			SetStyle(ControlStyles.Selectable, false);
			SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.ResizeRedraw, true);
			TabStop = false;
			Appearance = new AppearanceObject(this);
		}

		public AppearanceObject Appearance { get; }
		public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();

		public BorderStyles BorderStyle {
			get { return mBorderStyle; }
			set { mBorderStyle = value; Invalidate(); }
		}

		protected override void OnCreateControl() {
			base.OnCreateControl();
			PerformLayout();
		}

		protected override void OnPaint(PaintEventArgs e) {
			base.OnPaint(e);
			if (mBorderStyle != BorderStyles.NoBorder) {
				Color color = Appearance.BorderColor.IsEmpty ? SystemColors.ControlDark : Appearance.BorderColor;
				ControlPaint.DrawBorder(e.Graphics, ClientRectangle, color, ButtonBorderStyle.Solid);
			}
		}

		public void BeginInit() {
		}

		public void EndInit() {
		}
	}

	/// <summary>
	/// A panel with its Text as a caption bar on top, unless ShowCaption is False.
	/// </summary>
	public class GroupControl : PanelControl {
		private const int CaptionHeight = 20;
		private bool mShowCaption = true;

		public bool ShowCaption {
			get { return mShowCaption; }
			set { mShowCaption = value; PerformLayout(); Invalidate(); }
		}

		public override Rectangle DisplayRectangle {
			get {
				Rectangle area = base.DisplayRectangle;
				if (mShowCaption) {
					area.Y += CaptionHeight;
					area.Height -= CaptionHeight;
				}
				return area;
			}
		}

		protected override void OnTextChanged(EventArgs e) {
			base.OnTextChanged(e);
			Invalidate();
		}

		protected override void OnPaint(PaintEventArgs e) {
			base.OnPaint(e);
			if (mShowCaption) {
				Rectangle caption = new Rectangle(0, 0, Width, CaptionHeight);
				e.Graphics.FillRectangle(SystemBrushes.Control, caption);
				ControlPaint.DrawBorder(e.Graphics, caption, SystemColors.ControlDark, ButtonBorderStyle.Solid);
				caption.Inflate(-4, 0);
				TextRenderer.DrawText(e.Graphics, Text, Font, caption, ForeColor,
					TextFormatFlags.Left | TextFormatFlags.VerticalCenter);
			}
		}
	}

	public class XtraScrollEventArgs : ScrollEventArgs {
		internal XtraScrollEventArgs(ScrollEventArgs e) : base(e.Type, e.OldValue, e.NewValue, e.ScrollOrientation) {
		}
	}

	/// <summary>
	/// A panel that scrolls over its contents.
	/// </summary>
	public class XtraScrollableControl : ScrollableControl {
		public XtraScrollableControl() {
			AutoScroll = true;
			Appearance = new AppearanceObject(this);
		}

		public new event EventHandler<XtraScrollEventArgs> Scroll;

		public AppearanceObject Appearance { get; }

		protected override void OnScroll(ScrollEventArgs se) {
			base.OnScroll(se);
			Scroll?.Invoke(this, new XtraScrollEventArgs(se));
		}
	}

	public enum LabelAutoSizeMode { Default, None }

	/// <summary>
	/// A label that sizes itself to its text unless AutoSizeMode is None.
	/// </summary>
	public class LabelControl : Label {
		private LabelAutoSizeMode mAutoSizeMode;

		public LabelControl() {
			SetStyle(ControlStyles.SupportsTransparentBackColor, true);
			AutoSize = true;
			Appearance = new AppearanceObject(this);
		}

		public AppearanceObject Appearance { get; }
		/// <summary>
		/// Only stored in this stub; DevExpress draws a line beside the text when it is true.
		/// </summary>
		public bool LineVisible { get; set; }

		public LabelAutoSizeMode AutoSizeMode {
			get { return mAutoSizeMode; }
			set { mAutoSizeMode = value; AutoSize = value != LabelAutoSizeMode.None; }
		}
	}

	/// <summary>
	/// Derives from the WinForms Button here and takes its look; DevExpress's SimpleButton is its
	/// own skinned control with an AppearanceObject Appearance, which this stub lacks.
	/// </summary>
	public class SimpleButton : Button {
		public SimpleButton() {
			TextImageRelation = TextImageRelation.ImageBeforeText;
		}
	}

	/// <summary>
	/// A button that stays down while Checked.
	/// </summary>
	public class CheckButton : CheckBox {
		/// <summary>
		/// Here a WinForms CheckBox shown as a button, so its Appearance is the WinForms enum;
		/// DevExpress's CheckButton derives from its SimpleButton.
		/// </summary>
		public CheckButton() {
			base.Appearance = System.Windows.Forms.Appearance.Button;
			TextAlign = ContentAlignment.MiddleCenter;
			TextImageRelation = TextImageRelation.ImageBeforeText;
		}
	}

	public class SplitterControl : Splitter {
	}

	public class ListBoxControl : ScrollableControl, ISupportInitialize {
		private readonly ListBox mList = new ListBox { Dock = DockStyle.Fill, IntegralHeight = false };
		private BorderStyles mBorderStyle;

		public ListBoxControl() {
			Controls.Add(mList);
			mList.DoubleClick += (sender, e) => OnDoubleClick(e);
		}

		public ListBox.ObjectCollection Items {
			get { return mList.Items; }
		}

		public object SelectedItem {
			get { return mList.SelectedItem; }
		}

		public BorderStyles BorderStyle {
			get { return mBorderStyle; }
			set {
				mBorderStyle = value;
				mList.BorderStyle = value == BorderStyles.NoBorder ? System.Windows.Forms.BorderStyle.None : System.Windows.Forms.BorderStyle.FixedSingle;
			}
		}

		public void BeginInit() {
		}

		public void EndInit() {
		}
	}
}
