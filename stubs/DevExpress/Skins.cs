// Stand-in for the DevExpress control library, written from its callers: skin registration.
using System.Collections.Generic;
using System.Linq;
using System.Reflection;

namespace DevExpress.Skins {
	/// <summary>
	/// Keeps the skins that skin assemblies bring, by display name, with their resource prefix.
	/// </summary>
	public class SkinManager {
		private readonly Dictionary<string, string> mSkins = new Dictionary<string, string>();

		public static SkinManager Default { get; } = new SkinManager();

		/// <summary>
		/// Display name to resource prefix of every registered skin.
		/// </summary>
		public IReadOnlyDictionary<string, string> Skins {
			get { return mSkins; }
		}

		/// <summary>
		/// Reads the skin info classes of the assembly: each public string[] property named
		/// SkinInfo... holds a skin's display name at [0] and its resource prefix at [1].
		/// </summary>
		public void RegisterAssembly(Assembly assembly) {
			foreach (System.Type type in assembly.GetExportedTypes()) {
				List<PropertyInfo> infos = type.GetProperties(BindingFlags.Public | BindingFlags.Instance)
					.Where(p => p.Name.StartsWith("SkinInfo") && p.PropertyType == typeof(string[])).ToList();
				if (infos.Count == 0 || type.IsAbstract || type.GetConstructor(System.Type.EmptyTypes) == null) {
					continue;
				}
				object skinInfo = System.Activator.CreateInstance(type);
				foreach (PropertyInfo info in infos) {
					string[] skin = (string[])info.GetValue(skinInfo);
					mSkins[skin[0]] = skin[1];
				}
			}
		}
	}
}
