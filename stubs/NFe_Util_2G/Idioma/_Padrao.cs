// Stand-in for NFe_Util_2G.Idioma._Padrao, the component's phrase book: the phrases are the
// project's own Portuguese texts, which are also the default language's, so each comes back as given.
namespace NFe_Util_2G.Idioma
{
    public static class _Padrao
    {
        public static string RetornaFrase(string frase) => frase;
    }
}
