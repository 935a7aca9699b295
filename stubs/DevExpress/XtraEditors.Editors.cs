// Stand-in for the DevExpress control library, written from its callers: the value editors.
// Each editor keeps its value in EditValue and raises EditValueChanged only when it really changes;
// most show it through a Windows Forms control inside them.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors {
	public class BaseEdit : ScrollableControl {
		private static readonly ToolTip ToolTips = new ToolTip();
		private object mEditValue;
		private bool mShowing;
		private string mToolTip;

		/// <summary>
		/// The Windows Forms control that shows the value, or null when the editor draws itself.
		/// </summary>
		protected readonly Control Inner;

		protected BaseEdit(RepositoryItem properties, Control inner) {
			Inner = inner;
			// Without an inner control the editor draws itself and takes the focus.
			SetStyle(ControlStyles.Selectable | ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint
				| ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, inner == null);
			if (inner != null) {
				inner.Dock = DockStyle.Fill;
				Controls.Add(inner);
			}
			properties.Attach(this);
		}

		public event EventHandler EditValueChanged;

		public object EditValue {
			get { return mEditValue; }
			set {
				value = ConvertValue(value);
				if (Equals(value, mEditValue)) {
					return;
				}
				mEditValue = value;
				OnEditValueChanged();
			}
		}

		public string ToolTip {
			get { return mToolTip; }
			set { mToolTip = value; ToolTips.SetToolTip(Inner ?? this, value); }
		}

		public string ToolTipTitle { get; set; }

		public override Color BackColor {
			set {
				base.BackColor = value;
				if (Inner != null) {
					Inner.BackColor = value;
				}
			}
		}

		/// <summary>
		/// Brings a value to the editor's type and bounds.
		/// </summary>
		protected virtual object ConvertValue(object value) {
			return value;
		}

		protected virtual void OnEditValueChanged() {
			ShowEditValue();
			EditValueChanged?.Invoke(this, EventArgs.Empty);
			WriteBindings();
		}

		/// <summary>
		/// A new value goes into the row the editor is bound to at once, so the row holds it when
		/// the caller ends the edit (Mono's CurrencyManager.EndCurrentEdit does not read the bound
		/// controls). The row's own value, shown by the binding, is not written back. A value the row
		/// refuses (too long for its column, say) is dropped, and the row keeps its last good value.
		/// </summary>
		private void WriteBindings() {
			foreach (Binding binding in DataBindings) {
				BindingManagerBase rows = binding.BindingManagerBase;
				if (binding.PropertyName == "EditValue" && rows != null && rows.Count > 0) {
					object value = rows.GetItemProperties().Find(binding.BindingMemberInfo.BindingField, true)?.GetValue(rows.Current);
					if (!Equals(value is DBNull ? null : value, mEditValue)) {
						try {
							binding.WriteValue();
						} catch (ArgumentException) {
						}
					}
				}
			}
		}

		/// <summary>
		/// Shows EditValue and the Properties on the editor.
		/// </summary>
		protected virtual void ShowValue() {
		}

		/// <summary>
		/// A value the user gave through the inner control (not one being shown).
		/// </summary>
		protected void TakeInput(object value) {
			if (!mShowing) {
				EditValue = value;
			}
		}

		internal void PropertiesChanged() {
			EditValue = mEditValue;
			ShowEditValue();
		}

		private void ShowEditValue() {
			mShowing = true;
			try {
				ShowValue();
			} finally {
				mShowing = false;
			}
		}

		protected override void OnGotFocus(EventArgs e) {
			base.OnGotFocus(e);
			if (Inner == null) {
				Invalidate();
			} else {
				Inner.Focus();
			}
		}

		protected override void OnLostFocus(EventArgs e) {
			base.OnLostFocus(e);
			Invalidate();
		}

		protected override void OnMouseDown(MouseEventArgs e) {
			if (Inner == null) {
				Focus();
			}
			base.OnMouseDown(e);
		}

		/// <summary>
		/// Lays out again once created: Mono skips the layout of a control resized before that.
		/// </summary>
		protected override void OnCreateControl() {
			base.OnCreateControl();
			PerformLayout();
		}
	}

	public class TextEdit : BaseEdit {
		private readonly RepositoryItemTextEdit mProperties;

		public TextEdit() : this(new RepositoryItemTextEdit(), new TextBox()) {
		}

		protected TextEdit(RepositoryItemTextEdit properties, TextBox box) : base(properties, box) {
			mProperties = properties;
			box.TextChanged += (sender, e) => TakeInput(box.Text);
		}

		public RepositoryItemTextEdit Properties {
			get { return mProperties; }
		}

		public override string Text {
			get { return Inner?.Text; }
			set { EditValue = value; }
		}

		protected override void ShowValue() {
			TextBox box = (TextBox)Inner;
			string text = Convert.ToString(EditValue);
			if (box.Text != text) {
				box.Text = text;
			}
			box.ReadOnly = mProperties.ReadOnly;
			box.PasswordChar = mProperties.PasswordChar;
		}
	}

	public class MemoEdit : TextEdit {
		public MemoEdit() : base(new RepositoryItemMemoEdit(), new TextBox { Multiline = true, AcceptsReturn = true }) {
		}

		public new RepositoryItemMemoEdit Properties {
			get { return (RepositoryItemMemoEdit)base.Properties; }
		}

		/// <summary>
		/// The text split at line breaks; none for an empty text.
		/// </summary>
		public string[] Lines {
			get { return Text.Length == 0 ? new string[0] : Text.Split(new[] { "\r\n", "\n" }, StringSplitOptions.None); }
			set { EditValue = value == null ? "" : string.Join(Environment.NewLine, value); }
		}

		protected override void ShowValue() {
			base.ShowValue();
			((TextBox)Inner).ScrollBars = Properties.ScrollBars;
		}
	}

	/// <summary>
	/// A text box with buttons beside it; a click on one raises ButtonClick.
	/// </summary>
	public class ButtonEdit : TextEdit {
		private readonly List<EditorButton> mShownButtons = new List<EditorButton>();
		private readonly List<Button> mButtons = new List<Button>();

		public ButtonEdit() : base(new RepositoryItemButtonEdit(), new TextBox()) {
		}

		public event EventHandler<ButtonPressedEventArgs> ButtonClick;

		public new RepositoryItemButtonEdit Properties {
			get { return (RepositoryItemButtonEdit)base.Properties; }
		}

		protected override void ShowValue() {
			base.ShowValue();
			TextEditStyles style = Properties.TextEditStyle;
			Inner.Visible = style != TextEditStyles.HideTextEditor;
			if (style == TextEditStyles.DisableTextEditor) {
				((TextBox)Inner).ReadOnly = true;
			}
			if (!mShownButtons.SequenceEqual(Properties.Buttons)) {
				foreach (Button button in mButtons) {
					button.Dispose();
				}
				mButtons.Clear();
				mShownButtons.Clear();
				mShownButtons.AddRange(Properties.Buttons);
				foreach (EditorButton editorButton in mShownButtons) {
					Button button = new Button { TabStop = false, Width = 20 };
					string glyph = editorButton.Kind == ButtonPredefines.Ellipsis ? "..." : "\u25BC";
					// Drawn here: a text too tall for a small button is not drawn by every platform.
					button.Paint += (sender, e) => TextRenderer.DrawText(e.Graphics, glyph, button.Font, button.ClientRectangle,
						button.ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
					button.Click += (sender, e) => ButtonClick?.Invoke(this, new ButtonPressedEventArgs());
					mButtons.Add(button);
					Controls.Add(button);
				}
			}
			foreach (Button button in mButtons) {
				button.Dock = style == TextEditStyles.HideTextEditor ? DockStyle.Fill : DockStyle.Right;
			}
		}
	}

	/// <summary>
	/// A number kept within MinValue..MaxValue (unless both are 0), whole unless IsFloatValue.
	/// </summary>
	public class SpinEdit : BaseEdit {
		private readonly RepositoryItemSpinEdit mProperties;

		public SpinEdit() : this(new RepositoryItemSpinEdit()) {
		}

		private SpinEdit(RepositoryItemSpinEdit properties) : base(properties, new NumericUpDown()) {
			mProperties = properties;
			EditValue = 0m;
			NumericUpDown spin = (NumericUpDown)Inner;
			spin.ValueChanged += (sender, e) => TakeInput(spin.Value);
		}

		public RepositoryItemSpinEdit Properties {
			get { return mProperties; }
		}

		public decimal Value {
			get { return (decimal)EditValue; }
			set { EditValue = value; }
		}

		private bool Bounded {
			get { return mProperties.MinValue != 0 || mProperties.MaxValue != 0; }
		}

		protected override object ConvertValue(object value) {
			decimal number = value == null || value is DBNull ? 0 : Convert.ToDecimal(value);
			if (!mProperties.IsFloatValue) {
				number = Math.Round(number);
			}
			return Bounded ? Math.Min(Math.Max(number, mProperties.MinValue), mProperties.MaxValue) : number;
		}

		protected override void ShowValue() {
			NumericUpDown spin = (NumericUpDown)Inner;
			spin.Minimum = decimal.MinValue;
			spin.Maximum = decimal.MaxValue;
			spin.Increment = mProperties.Increment;
			spin.DecimalPlaces = DecimalPlaces();
			spin.Value = Value;
			if (Bounded) {
				spin.Minimum = mProperties.MinValue;
				spin.Maximum = mProperties.MaxValue;
			}
		}

		/// <summary>
		/// The digits an "f4", "n2" or "d" EditMask asks for; without a mask, enough to show the
		/// increment and the value exactly.
		/// </summary>
		private int DecimalPlaces() {
			string mask = mProperties.Mask.EditMask ?? "";
			int digits;
			if (!mProperties.IsFloatValue || mask.StartsWith("d", StringComparison.OrdinalIgnoreCase)) {
				return 0;
			}
			if (mask.Length > 0 && "fFnN".IndexOf(mask[0]) >= 0) {
				return int.TryParse(mask.Substring(1), out digits) ? digits : NumberFormatInfo.CurrentInfo.NumberDecimalDigits;
			}
			return Math.Max(Scale(mProperties.Increment), Scale(Value));
		}

		private static int Scale(decimal number) {
			return (decimal.GetBits(number)[3] >> 16) & 0xFF;
		}
	}

	/// <summary>
	/// A choice of Properties.Items; EditValue is the chosen item. CustomDisplayText may change the
	/// text shown for an item.
	/// </summary>
	public class ComboBoxEdit : BaseEdit {
		private readonly RepositoryItemComboBox mProperties;

		public ComboBoxEdit() : this(new RepositoryItemComboBox()) {
		}

		private ComboBoxEdit(RepositoryItemComboBox properties)
			: base(properties, new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, FormattingEnabled = true }) {
			mProperties = properties;
			ComboBox combo = (ComboBox)Inner;
			combo.SelectedIndexChanged += (sender, e) => TakeInput(combo.SelectedItem);
			combo.Format += (sender, e) => {
				CustomDisplayTextEventArgs args = new CustomDisplayTextEventArgs(e.ListItem, Convert.ToString(e.Value));
				CustomDisplayText?.Invoke(this, args);
				e.Value = args.DisplayText;
			};
		}

		public event EventHandler SelectedIndexChanged;
		public event EventHandler<CustomDisplayTextEventArgs> CustomDisplayText;

		public RepositoryItemComboBox Properties {
			get { return mProperties; }
		}

		public int SelectedIndex {
			get { return mProperties.Items.IndexOf(EditValue); }
			set { EditValue = value >= 0 && value < mProperties.Items.Count ? mProperties.Items[value] : null; }
		}

		public object SelectedItem {
			get { return SelectedIndex >= 0 ? EditValue : null; }
		}

		protected override void OnEditValueChanged() {
			base.OnEditValueChanged();
			SelectedIndexChanged?.Invoke(this, EventArgs.Empty);
		}

		protected override void ShowValue() {
			ComboBox combo = (ComboBox)Inner;
			if (!combo.Items.Cast<object>().SequenceEqual(mProperties.Items)) {
				combo.Items.Clear();
				combo.Items.AddRange(mProperties.Items.ToArray());
			}
			combo.SelectedIndex = SelectedIndex;
		}
	}

	/// <summary>
	/// A date, or no date (null) while the picker's check box is cleared.
	/// </summary>
	public class DateEdit : BaseEdit {
		private readonly RepositoryItemDateEdit mProperties;

		public DateEdit() : this(new RepositoryItemDateEdit()) {
		}

		private DateEdit(RepositoryItemDateEdit properties)
			: base(properties, new DateTimePicker { Format = DateTimePickerFormat.Short, ShowCheckBox = true }) {
			mProperties = properties;
			DateTimePicker picker = (DateTimePicker)Inner;
			picker.ValueChanged += (sender, e) => TakeInput(picker.Checked ? (object)picker.Value.Date : null);
		}

		public RepositoryItemDateEdit Properties {
			get { return mProperties; }
		}

		protected override void ShowValue() {
			DateTimePicker picker = (DateTimePicker)Inner;
			picker.Checked = EditValue is DateTime;
			if (EditValue is DateTime) {
				picker.Value = (DateTime)EditValue;
			}
			picker.Enabled = !mProperties.ReadOnly;
		}
	}

	/// <summary>
	/// A check box, or a radio button when Properties.RadioGroupIndex is 0 or more: checking it
	/// clears the other check edits of that group in the same parent.
	/// </summary>
	public class CheckEdit : BaseEdit {
		private readonly RepositoryItemCheckEdit mProperties;

		public CheckEdit() : this(new RepositoryItemCheckEdit()) {
		}

		private CheckEdit(RepositoryItemCheckEdit properties) : base(properties, null) {
			mProperties = properties;
			SetStyle(ControlStyles.SupportsTransparentBackColor, true);
			EditValue = false;
		}

		public event EventHandler CheckedChanged;

		public RepositoryItemCheckEdit Properties {
			get { return mProperties; }
		}

		public bool Checked {
			get { return (bool)EditValue; }
			set { EditValue = value; }
		}

		private bool IsRadio {
			get { return mProperties.RadioGroupIndex >= 0; }
		}

		protected override object ConvertValue(object value) {
			return value is bool && (bool)value;
		}

		protected override void OnEditValueChanged() {
			if (Checked && IsRadio && Parent != null) {
				foreach (CheckEdit other in Parent.Controls.OfType<CheckEdit>()) {
					if (other != this && other.Properties.RadioGroupIndex == mProperties.RadioGroupIndex) {
						other.Checked = false;
					}
				}
			}
			base.OnEditValueChanged();
			CheckedChanged?.Invoke(this, EventArgs.Empty);
		}

		protected override void ShowValue() {
			Invalidate();
		}

		protected override void OnClick(EventArgs e) {
			Toggle();
			base.OnClick(e);
		}

		protected override void OnKeyDown(KeyEventArgs e) {
			if (e.KeyCode == Keys.Space) {
				Toggle();
			}
			base.OnKeyDown(e);
		}

		private void Toggle() {
			if (!mProperties.ReadOnly) {
				Checked = IsRadio || !Checked;
			}
		}

		protected override void OnPaint(PaintEventArgs e) {
			base.OnPaint(e);
			Rectangle box = new Rectangle(1, (Height - 13) / 2, 13, 13);
			ButtonState state = (Checked ? ButtonState.Checked : ButtonState.Normal) | (Enabled ? 0 : ButtonState.Inactive);
			if (IsRadio) {
				ControlPaint.DrawRadioButton(e.Graphics, box, state);
			} else {
				ControlPaint.DrawCheckBox(e.Graphics, box, state);
			}
			Rectangle caption = new Rectangle(18, 0, Math.Max(0, Width - 18), Height);
			TextRenderer.DrawText(e.Graphics, mProperties.Caption, Font, caption, Enabled ? ForeColor : SystemColors.GrayText,
				TextFormatFlags.Left | TextFormatFlags.VerticalCenter);
			if (Focused) {
				ControlPaint.DrawFocusRectangle(e.Graphics, caption);
			}
		}
	}

	/// <summary>
	/// Shows Image (its EditValue), zoomed to fit when SizeMode is Zoom, or NullText without one.
	/// </summary>
	public class PictureEdit : BaseEdit {
		private readonly RepositoryItemPictureEdit mProperties;

		public PictureEdit() : this(new RepositoryItemPictureEdit()) {
		}

		private PictureEdit(RepositoryItemPictureEdit properties) : base(properties, null) {
			mProperties = properties;
		}

		public RepositoryItemPictureEdit Properties {
			get { return mProperties; }
		}

		public Image Image {
			get { return EditValue as Image; }
			set { EditValue = value; }
		}

		protected override void ShowValue() {
			ContextMenuStrip = mProperties.ContextMenuStrip;
			Invalidate();
		}

		protected override void OnPaint(PaintEventArgs e) {
			base.OnPaint(e);
			Image image = Image;
			if (image == null) {
				TextRenderer.DrawText(e.Graphics, mProperties.NullText, Font, ClientRectangle, ForeColor,
					TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.WordBreak);
			} else if (mProperties.SizeMode == PictureSizeMode.Zoom) {
				float scale = Math.Min((float)Width / image.Width, (float)Height / image.Height);
				float width = image.Width * scale, height = image.Height * scale;
				e.Graphics.DrawImage(image, (Width - width) / 2, (Height - height) / 2, width, height);
			} else {
				e.Graphics.DrawImage(image, 0, 0, image.Width, image.Height);
			}
			ControlPaint.DrawBorder(e.Graphics, ClientRectangle, Focused ? SystemColors.Highlight : SystemColors.ControlDark, ButtonBorderStyle.Solid);
		}
	}

	/// <summary>
	/// A whole number within Properties.Minimum..Maximum, chosen on a slider.
	/// </summary>
	public class TrackBarControl : BaseEdit, System.ComponentModel.ISupportInitialize {
		private readonly RepositoryItemTrackBar mProperties;

		public TrackBarControl() : this(new RepositoryItemTrackBar()) {
		}

		private TrackBarControl(RepositoryItemTrackBar properties) : base(properties, new TrackBar()) {
			mProperties = properties;
			EditValue = 0;
			TrackBar bar = (TrackBar)Inner;
			bar.ValueChanged += (sender, e) => TakeInput(bar.Value);
		}

		public RepositoryItemTrackBar Properties {
			get { return mProperties; }
		}

		public int Value {
			get { return (int)EditValue; }
			set { EditValue = value; }
		}

		protected override object ConvertValue(object value) {
			int number = value == null || value is DBNull ? 0 : Convert.ToInt32(value);
			return Math.Min(Math.Max(number, mProperties.Minimum), mProperties.Maximum);
		}

		protected override void ShowValue() {
			TrackBar bar = (TrackBar)Inner;
			bar.SetRange(mProperties.Minimum, mProperties.Maximum);
			bar.SmallChange = mProperties.SmallChange;
			bar.LargeChange = mProperties.LargeChange;
			bar.TickFrequency = mProperties.TickFrequency;
			bar.Value = Value;
		}

		public void BeginInit() {
		}

		public void EndInit() {
		}
	}
}
