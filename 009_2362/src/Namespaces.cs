// The namespaces Fm2362.Designer.cs imports (the project's data, domain and report folders) hold no type
// that this program uses; each has one internal marker, so that the imports compile.
namespace Dados { internal static class Imported { } }
namespace Dominio { internal static class Imported { } }
namespace Relatorios { internal static class Imported { } }
