/*
 * Binds Message, Configuration and DropDirectory to their CoClass types, so new on each interface
 * creates the matching class through COM interop.
 */
using System.Runtime.InteropServices;

namespace CDO {
	[ComImport]
	[Guid("CD000020-8B95-11D1-82DB-00C04FB1625D")]
	[CoClass(typeof(MessageClass))]
	public interface Message : IMessage {
	}

	[ComImport]
	[Guid("CD000022-8B95-11D1-82DB-00C04FB1625D")]
	[CoClass(typeof(ConfigurationClass))]
	public interface Configuration : IConfiguration {
	}

	[ComImport]
	[Guid("CD000024-8B95-11D1-82DB-00C04FB1625D")]
	[CoClass(typeof(DropDirectoryClass))]
	public interface DropDirectory : IDropDirectory {
	}

	public enum CdoConfigSource {
	}
}
