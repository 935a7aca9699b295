// Stand-in for the DevExpress control library, written from its callers: appearance and lists.
using System;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils {
	public enum HorzAlignment { Default, Center }

	/// <summary>
	/// Colours and font of a control. A colour or font set here is shown on the control at once.
	/// </summary>
	public class AppearanceObject {
		private readonly Control mOwner;
		private Color mBackColor, mForeColor;
		private Font mFont;

		internal AppearanceObject(Control owner) {
			mOwner = owner;
			TextOptions = new TextOptions(owner);
		}

		public Color BackColor {
			get { return mBackColor; }
			set { mBackColor = value; mOwner.BackColor = value; }
		}

		public Color ForeColor {
			get { return mForeColor; }
			set { mForeColor = value; mOwner.ForeColor = value; }
		}

		public Font Font {
			get { return mFont; }
			set { mFont = value; mOwner.Font = value; }
		}

		public Color BackColor2 { get; set; }
		public Color BorderColor { get; set; }
		public AppearanceOptions Options { get; } = new AppearanceOptions();
		public TextOptions TextOptions { get; }
	}

	public class AppearanceOptions {
		public bool UseBackColor { get; set; }
		public bool UseBorderColor { get; set; }
		public bool UseFont { get; set; }
		public bool UseForeColor { get; set; }
		public bool UseTextOptions { get; set; }
	}

	public class TextOptions {
		private readonly Control mOwner;
		private HorzAlignment mHAlignment;

		internal TextOptions(Control owner) {
			mOwner = owner;
		}

		/// <summary>
		/// Centres the text of a label owner.
		/// </summary>
		public HorzAlignment HAlignment {
			get { return mHAlignment; }
			set {
				mHAlignment = value;
				Label label = mOwner as Label;
				if (label != null) {
					label.TextAlign = value == HorzAlignment.Center ? ContentAlignment.TopCenter : ContentAlignment.TopLeft;
				}
			}
		}
	}

	/// <summary>
	/// A list that tells its owner of every change (tab pages, grid columns, editor buttons, items).
	/// </summary>
	public class ItemCollection<T> : Collection<T> {
		private readonly Action mChanged;

		internal ItemCollection(Action changed) {
			mChanged = changed;
		}

		public void AddRange(T[] items) {
			foreach (T item in items) {
				Add(item);
			}
		}

		protected override void InsertItem(int index, T item) {
			base.InsertItem(index, item);
			mChanged?.Invoke();
		}

		protected override void SetItem(int index, T item) {
			base.SetItem(index, item);
			mChanged?.Invoke();
		}

		protected override void RemoveItem(int index) {
			base.RemoveItem(index);
			mChanged?.Invoke();
		}

		protected override void ClearItems() {
			base.ClearItems();
			mChanged?.Invoke();
		}
	}
}
