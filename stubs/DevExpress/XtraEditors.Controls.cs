// Stand-in for the DevExpress control library, written from its callers: editor buttons, styles
// and event arguments.
using System;

namespace DevExpress.XtraEditors.Controls {
	public enum BorderStyles { Default, NoBorder, Simple }

	/// <summary>
	/// The callers only cast numbers to it; radio drawing follows RadioGroupIndex.
	/// </summary>
	public enum CheckStyles { }

	public enum TextEditStyles { Standard, DisableTextEditor, HideTextEditor }

	public enum EditValueChangedFiringMode { Default, Buffered }

	public enum PictureSizeMode { Clip, Zoom }

	public enum ButtonPredefines { Ellipsis, Combo, Down }

	/// <summary>
	/// A button beside an editor's text; it shows "..." or a down arrow.
	/// </summary>
	public class EditorButton {
		public EditorButton() : this(ButtonPredefines.Ellipsis) {
		}

		public EditorButton(ButtonPredefines kind) {
			Kind = kind;
		}

		internal ButtonPredefines Kind { get; }
	}

	public class ButtonPressedEventArgs : EventArgs {
	}

	/// <summary>
	/// Value is the item being shown; a handler may replace DisplayText.
	/// </summary>
	public class CustomDisplayTextEventArgs : EventArgs {
		internal CustomDisplayTextEventArgs(object value, string displayText) {
			Value = value;
			DisplayText = displayText;
		}

		public object Value { get; }
		public string DisplayText { get; set; }
	}
}
