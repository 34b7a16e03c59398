// Stand-in: namespaces of the missing devDept assemblies that 002/003 files import with `using`
// but from which they call nothing. Each holds one empty internal marker so the directives resolve.
namespace devDept.Serialization { internal static class NamespaceMarker { } }
namespace devDept.Velsadex.Collections { internal static class NamespaceMarker { } }
namespace devDept.Velsadex.DocumentationHelpers { internal static class NamespaceMarker { } }
namespace devDept.Graphics.Shaders { internal static class NamespaceMarker { } }
