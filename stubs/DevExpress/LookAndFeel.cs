// Stand-in for the DevExpress control library, written from its callers: look-and-feel settings.
// Skins only change how controls look, so the settings are kept and nothing is drawn from them.
using System.ComponentModel;

namespace DevExpress.LookAndFeel {
	public enum LookAndFeelStyle { Flat, UltraFlat, Skin }

	public class UserLookAndFeel {
		public LookAndFeelStyle Style { get; set; }
		public string SkinName { get; set; }
		public bool UseDefaultLookAndFeel { get; set; }
		public bool UseWindowsXPTheme { get; set; }
	}

	public class DefaultLookAndFeel : Component {
		public DefaultLookAndFeel() {
		}

		public DefaultLookAndFeel(IContainer container) {
			container.Add(this);
		}

		public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
	}
}
