// Stand-in for the DevExpress control library, written from its callers: editor masks.
// A spin editor shows its value in the EditMask number format; masked typing is not checked.
using System;

namespace DevExpress.XtraEditors.Mask {
	public enum MaskType { None, Numeric }

	public enum AutoCompleteType { Default }

	public class MaskProperties {
		private readonly Action mChanged;
		private string mEditMask;

		internal MaskProperties(Action changed) {
			mChanged = changed;
		}

		public string EditMask {
			get { return mEditMask; }
			set { mEditMask = value; mChanged(); }
		}

		public AutoCompleteType AutoComplete { get; set; }
		public bool BeepOnError { get; set; }
		public bool IgnoreMaskBlank { get; set; }
		public MaskType MaskType { get; set; }
		public char PlaceHolder { get; set; }
		public bool SaveLiteral { get; set; }
		public bool ShowPlaceHolders { get; set; }
		public bool UseMaskAsDisplayFormat { get; set; }
	}
}
