// The namespaces Belvebex.Prompt and Belvebex.Provider that XtraForm1 imports; none of their
// types is used, so each holds only an internal marker.
namespace Belvebex.Prompt { internal static class Imported { } }
namespace Belvebex.Provider { internal static class Imported { } }
