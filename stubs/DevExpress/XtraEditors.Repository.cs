// Stand-in for the DevExpress control library, written from its callers: the Properties of the
// editors. A change to a setting that shows on the editor is passed on to it at once.
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Mask;

namespace DevExpress.XtraEditors.Repository {
	public class RepositoryItem : ISupportInitialize {
		private BaseEdit mOwner;
		private bool mReadOnly;

		internal void Attach(BaseEdit owner) {
			mOwner = owner;
			Appearance = new AppearanceObject(owner);
		}

		protected void Changed() {
			mOwner?.PropertiesChanged();
		}

		protected void Set<T>(ref T field, T value) {
			field = value;
			Changed();
		}

		public bool ReadOnly {
			get { return mReadOnly; }
			set { Set(ref mReadOnly, value); }
		}

		public AppearanceObject Appearance { get; private set; }
		/// <summary>
		/// These are only stored here; setting them raises no change for the owner, whereas in
		/// DevExpress they affect how the editor is sized and drawn.
		/// </summary>
		public string AccessibleDescription { get; set; }
		public string AccessibleName { get; set; }
		public bool AutoHeight { get; set; }
		public BorderStyles BorderStyle { get; set; }

		public void BeginInit() {
		}

		public void EndInit() {
		}
	}

	public class RepositoryItemTextEdit : RepositoryItem {
		private char mPasswordChar;

		public RepositoryItemTextEdit() {
			Mask = new MaskProperties(Changed);
		}

		public char PasswordChar {
			get { return mPasswordChar; }
			set { Set(ref mPasswordChar, value); }
		}

		public MaskProperties Mask { get; }
		/// <summary>
		/// Only stored in this stub; DevExpress shows it as a prompt in an empty editor.
		/// </summary>
		public string NullValuePrompt { get; set; }
	}

	public class RepositoryItemMemoEdit : RepositoryItemTextEdit {
		private ScrollBars mScrollBars = ScrollBars.Vertical;

		public ScrollBars ScrollBars {
			get { return mScrollBars; }
			set { Set(ref mScrollBars, value); }
		}
	}

	public class RepositoryItemButtonEdit : RepositoryItemTextEdit {
		private TextEditStyles mTextEditStyle;

		public RepositoryItemButtonEdit() {
			Buttons = new ItemCollection<EditorButton>(Changed);
		}

		public TextEditStyles TextEditStyle {
			get { return mTextEditStyle; }
			set { Set(ref mTextEditStyle, value); }
		}

		public ItemCollection<EditorButton> Buttons { get; }
	}

	/// <summary>
	/// With MinValue and MaxValue both 0 the value has no bounds.
	/// </summary>
	public class RepositoryItemSpinEdit : RepositoryItemButtonEdit {
		private decimal mMinValue, mMaxValue, mIncrement = 1;
		private bool mIsFloatValue = true;

		public decimal MinValue {
			get { return mMinValue; }
			set { Set(ref mMinValue, value); }
		}

		public decimal MaxValue {
			get { return mMaxValue; }
			set { Set(ref mMaxValue, value); }
		}

		public decimal Increment {
			get { return mIncrement; }
			set { Set(ref mIncrement, value); }
		}

		public bool IsFloatValue {
			get { return mIsFloatValue; }
			set { Set(ref mIsFloatValue, value); }
		}
	}

	public class RepositoryItemComboBox : RepositoryItemButtonEdit {
		public RepositoryItemComboBox() {
			Items = new ItemCollection<object>(Changed);
		}

		public ItemCollection<object> Items { get; }
	}

	public class RepositoryItemDateEdit : RepositoryItemButtonEdit {
		public RepositoryItemButtonEdit VistaTimeProperties { get; } = new RepositoryItemButtonEdit();
	}

	/// <summary>
	/// A RadioGroupIndex of 0 or more makes the check box a radio button of that group.
	/// </summary>
	public class RepositoryItemCheckEdit : RepositoryItem {
		private string mCaption;
		private int mRadioGroupIndex = -1;

		public string Caption {
			get { return mCaption; }
			set { Set(ref mCaption, value); }
		}

		public int RadioGroupIndex {
			get { return mRadioGroupIndex; }
			set { Set(ref mRadioGroupIndex, value); }
		}

		public CheckStyles CheckStyle { get; set; }
		public string DisplayValueChecked { get; set; }
		public string DisplayValueGrayed { get; set; }
		public string DisplayValueUnchecked { get; set; }
	}

	public class RepositoryItemPictureEdit : RepositoryItem {
		private string mNullText;
		private PictureSizeMode mSizeMode;
		private ContextMenuStrip mContextMenuStrip;

		public string NullText {
			get { return mNullText; }
			set { Set(ref mNullText, value); }
		}

		public PictureSizeMode SizeMode {
			get { return mSizeMode; }
			set { Set(ref mSizeMode, value); }
		}

		public ContextMenuStrip ContextMenuStrip {
			get { return mContextMenuStrip; }
			set { Set(ref mContextMenuStrip, value); }
		}
	}

	public class RepositoryItemTrackBar : RepositoryItem {
		private int mMinimum, mMaximum = 10, mSmallChange = 1, mLargeChange = 5, mTickFrequency = 1;

		public int Minimum {
			get { return mMinimum; }
			set { Set(ref mMinimum, value); }
		}

		public int Maximum {
			get { return mMaximum; }
			set { Set(ref mMaximum, value); }
		}

		public int SmallChange {
			get { return mSmallChange; }
			set { Set(ref mSmallChange, value); }
		}

		public int LargeChange {
			get { return mLargeChange; }
			set { Set(ref mLargeChange, value); }
		}

		public int TickFrequency {
			get { return mTickFrequency; }
			set { Set(ref mTickFrequency, value); }
		}

		public bool ShowValueToolTip { get; set; }
		public EditValueChangedFiringMode EditValueChangedFiringMode { get; set; }
	}
}
