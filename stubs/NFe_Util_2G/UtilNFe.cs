// Stand-in for NFe_Util_2G.Util (continued): the NF-e calls of the NF-e sender. The builders put
// together the NF-e's XML groups from the values given; the access key, the signature (an XML-DSig
// digest of the signed group, with the key's RSA signature where the certificate holds a private
// key) and the checks are computed here; the tax authority's services (DPEC, receipt, status,
// cancellation, void, correction letter) answer as a plain stand-in, from what they were sent: a key
// whose check digit fails or a short justification is refused, and a protocol number is derived
// from the key. DANFE printing, a renderer, answers with its message only.
using System;
using System.Globalization;
using System.Linq;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Security.Cryptography.Xml;
using System.Text;
using System.Xml;

namespace NFe_Util_2G
{
    public partial class Util
    {
        private const string Ns = "http://www.portalfiscal.inf.br/nfe";
        private const string NsDsig = "http://www.w3.org/2000/09/xmldsig#";

        public string Versao() => "NFe_Util_2G 2.00 (stand-in)";

        // ---- XML groups --------------------------------------------------------------------------

        private static string T(string nome, object valor)
        {
            string texto = valor is double d ? d.ToString("0.00##", CultureInfo.InvariantCulture)
                : valor is DateTime data ? data.ToString("yyyy-MM-dd") : Convert.ToString(valor, CultureInfo.InvariantCulture);
            return string.IsNullOrEmpty(texto) ? "" : "<" + nome + ">" + texto + "</" + nome + ">";
        }

        private static string G(string nome, params string[] partes)
        {
            string corpo = string.Concat(partes);
            return corpo.Length == 0 ? "" : "<" + nome + ">" + corpo + "</" + nome + ">";
        }

        private static string Endereco(string grupo, string lgr, string nro, string cpl, string bairro, string cMun, string xMun, string uf, string cep, string cPais, string xPais, string fone) =>
            G(grupo, T("xLgr", lgr), T("nro", nro), T("xCpl", cpl), T("xBairro", bairro), T("cMun", cMun), T("xMun", xMun), T("UF", uf),
              T("CEP", cep), T("cPais", cPais), T("xPais", xPais), T("fone", fone));

        public string emitente(string cnpj, string cpf, string nome, string fantasia, string lgr, string nro, string cpl, string bairro, string cMun, string xMun,
            string uf, string cep, string cPais, string xPais, string fone, string ie, string iest, string im, string cnae) =>
            emitente2G(cnpj, cpf, nome, fantasia, lgr, nro, cpl, bairro, cMun, xMun, uf, cep, cPais, xPais, fone, ie, iest, im, cnae, "");

        public string emitente2G(string cnpj, string cpf, string nome, string fantasia, string lgr, string nro, string cpl, string bairro, string cMun, string xMun,
            string uf, string cep, string cPais, string xPais, string fone, string ie, string iest, string im, string cnae, string crt) =>
            G("emit", cpf.Length > 0 ? T("CPF", cpf) : T("CNPJ", cnpj), T("xNome", nome), T("xFant", fantasia),
              Endereco("enderEmit", lgr, nro, cpl, bairro, cMun, xMun, uf, cep, cPais, xPais, fone), T("IE", ie), T("IEST", iest), T("IM", im), T("CNAE", cnae), T("CRT", crt));

        public string destinatario(string cnpj, string cpf, string nome, string lgr, string nro, string cpl, string bairro, string cMun, string xMun,
            string uf, string cep, string cPais, string xPais, string fone, string ie, string isuf) =>
            destinatario2G(cnpj, cpf, nome, lgr, nro, cpl, bairro, cMun, xMun, uf, cep, cPais, xPais, fone, ie, isuf, "");

        public string destinatario2G(string cnpj, string cpf, string nome, string lgr, string nro, string cpl, string bairro, string cMun, string xMun,
            string uf, string cep, string cPais, string xPais, string fone, string ie, string isuf, string email) =>
            G("dest", cnpj.Length > 0 ? T("CNPJ", cnpj) : T("CPF", cpf), T("xNome", nome),
              Endereco("enderDest", lgr, nro, cpl, bairro, cMun, xMun, uf, cep, cPais, xPais, fone), T("IE", ie), T("ISUF", isuf), T("email", email));

        public string NFRef(int cUF, string aamm, string cnpj, int mod, int serie, int nNF) =>
            G("NFref", G("refNF", T("cUF", cUF), T("AAMM", aamm), T("CNPJ", cnpj), T("mod", mod.ToString("00")), T("serie", serie), T("nNF", nNF)));

        public string NFeRef(string chave) => G("NFref", T("refNFe", chave));

        public string identificador(int cUF, int cNF, string natOp, int indPag, int mod, int serie, int nNF, DateTime dEmi, DateTime dSaiEnt, int tpNF, string cMunFG,
            string refNFe, int procEmi, int tpEmis, int cDV, int tpAmb, int finNFe, int indFinal, string verProc) =>
            G("ide", T("cUF", cUF), T("cNF", cNF.ToString("00000000")), T("natOp", natOp), T("indPag", indPag), T("mod", mod), T("serie", serie), T("nNF", nNF),
              T("dEmi", dEmi), T("dSaiEnt", dSaiEnt), T("tpNF", tpNF), T("cMunFG", cMunFG), refNFe, T("tpImp", 1), T("tpEmis", tpEmis), T("cDV", cDV),
              T("tpAmb", tpAmb), T("finNFe", finNFe), T("procEmi", 0), T("verProc", verProc));

        public string identificador2G(int cUF, int cNF, string natOp, int indPag, int mod, int serie, int nNF, DateTime dEmi, DateTime dSaiEnt, string dhCont, int tpNF,
            string cMunFG, string refNFe, int procEmi, int tpEmis, int cDV, int tpAmb, int finNFe, int indFinal, string verProc, DateTime dhContData, string xJust) =>
            identificador(cUF, cNF, natOp, indPag, mod, serie, nNF, dEmi, dSaiEnt, tpNF, cMunFG, refNFe, procEmi, tpEmis, cDV, tpAmb, finNFe, indFinal, verProc)
                .Replace("</ide>", T("dhCont", dhCont) + T("xJust", xJust) + "</ide>");

        public string adi(int nAdicao, int nSeqAdic, string cFabricante, double vDescDI) =>
            G("adi", T("nAdicao", nAdicao), T("nSeqAdic", nSeqAdic), T("cFabricante", cFabricante), T("vDescDI", vDescDI));

        public string DI(string nDI, DateTime dDI, string xLocDesemb, string ufDesemb, DateTime dDesemb, string cExportador, string adicoes) =>
            G("DI", T("nDI", nDI), T("dDI", dDI), T("xLocDesemb", xLocDesemb), T("UFDesemb", ufDesemb), T("dDesemb", dDesemb), T("cExportador", cExportador), adicoes);

        public string med(string nLote, double qLote, DateTime dFab, DateTime dVal, double vPMC) =>
            G("med", T("nLote", nLote), T("qLote", qLote), T("dFab", dFab), T("dVal", dVal), T("vPMC", vPMC));

        public string produto(string cProd, string cEAN, string xProd, string ncm, string extipi, int genero, int cfop, string uCom, double qCom, double vUnCom,
            double vProd, string cEANTrib, string uTrib, double qTrib, double vUnTrib, double vFrete, double vSeg, double vDesc, string di, string rastro) =>
            G("prod", T("cProd", cProd), T("cEAN", cEAN), T("xProd", xProd), T("NCM", ncm), T("EXTIPI", extipi), T("genero", genero), T("CFOP", cfop), T("uCom", uCom),
              T("qCom", qCom), T("vUnCom", vUnCom), T("vProd", vProd), T("cEANTrib", cEANTrib), T("uTrib", uTrib), T("qTrib", qTrib), T("vUnTrib", vUnTrib),
              T("vFrete", vFrete), T("vSeg", vSeg), T("vDesc", vDesc), di, rastro);

        public string produto2G(string cProd, string cEAN, string xProd, string ncm, string extipi, int cfop, string uCom, string qCom, string vUnCom, double vProd,
            string cEANTrib, string uTrib, string qTrib, string vUnTrib, double vFrete, double vSeg, double vDesc, double vOutro, int indTot, string di, string rastro,
            string cest, int nItemPed) =>
            G("prod", T("cProd", cProd), T("cEAN", cEAN), T("xProd", xProd), T("NCM", ncm), T("CEST", cest), T("EXTIPI", extipi), T("CFOP", cfop), T("uCom", uCom),
              T("qCom", qCom), T("vUnCom", vUnCom), T("vProd", vProd), T("cEANTrib", cEANTrib), T("uTrib", uTrib), T("qTrib", qTrib), T("vUnTrib", vUnTrib),
              T("vFrete", vFrete), T("vSeg", vSeg), T("vDesc", vDesc), T("vOutro", vOutro), T("indTot", indTot), di, rastro, nItemPed > 0 ? T("nItemPed", nItemPed) : "");

        public string icms(string orig, string cst, int modBC, double pRedBC, double vBC, double pICMS, double vICMS, int motDesICMS, double pBCOp, double vICMSOp,
            double vBCST, double pICMSST, double vICMSST) =>
            G("ICMS", G("ICMS" + cst, T("orig", orig), T("CST", cst), T("modBC", modBC), T("pRedBC", pRedBC), T("vBC", vBC), T("pICMS", pICMS), T("vICMS", vICMS),
              T("vBCST", vBCST), T("pICMSST", pICMSST), T("vICMSST", vICMSST), motDesICMS > 0 ? T("motDesICMS", motDesICMS) : ""));

        public string icms2G(string orig, string cst, int modBC, double pRedBC, double vBC, double pICMS, double vICMS, int motDesICMS, double pBCOp, double vICMSOp,
            double vBCST, double pICMSST, double vICMSST, double vBCSTRet, double vICMSSTRet, double pDif, double vICMSDif, int indDevolucao, double pRedBCST,
            string ufST, double pCredSN, double vCredICMSSN) =>
            icms(orig, cst, modBC, pRedBC, vBC, pICMS, vICMS, motDesICMS, pBCOp, vICMSOp, vBCST, pICMSST, vICMSST)
                .Replace("</ICMS" + cst + ">", T("vBCSTRet", vBCSTRet) + T("vICMSSTRet", vICMSSTRet) + T("UFST", ufST) + T("pCredSN", pCredSN) + T("vCredICMSSN", vCredICMSSN) + "</ICMS" + cst + ">");

        /// <summary>
        /// Whatever the CST, PIS here always builds a PISAliq group, and qBCProd and vAliqProd are
        /// not used; COFINS below does the same with COFINSAliq. The NF-e layout instead chooses
        /// the group by CST, among them a quantity-based group (PISQtde, COFINSQtde) and groups for
        /// non-taxed and other cases.
        /// </summary>
        public string PIS(string cst, double vBC, double pPIS, double vPIS, double qBCProd, double vAliqProd) =>
            G("PIS", G("PISAliq", T("CST", cst), T("vBC", vBC), T("pPIS", pPIS), T("vPIS", vPIS)));

        public string COFINS(string cst, double vBC, double pCOFINS, double vCOFINS, double qBCProd, double vAliqProd) =>
            G("COFINS", G("COFINSAliq", T("CST", cst), T("vBC", vBC), T("pCOFINS", pCOFINS), T("vCOFINS", vCOFINS)));

        public string COFINSST(double vBC, double pCOFINS, double vCOFINS, double qBCProd, double vAliqProd) =>
            G("COFINSST", T("vBC", vBC), T("pCOFINS", pCOFINS), T("vCOFINS", vCOFINS));

        public string IPI(string clEnq, string cnpjProd, string cSelo, double qSelo, string cEnq, string cst, double vBC, double pIPI, double vIPI, double qUnid, double vUnid) =>
            G("IPI", T("clEnq", clEnq), T("CNPJProd", cnpjProd), T("cSelo", cSelo), T("cEnq", cEnq), G("IPITrib", T("CST", cst), T("vBC", vBC), T("pIPI", pIPI), T("vIPI", vIPI)));

        public string ISSQN(double vBC, double vAliq, double vISSQN, string cMunFG, int cListServ) =>
            G("ISSQN", T("vBC", vBC), T("vAliq", vAliq), T("vISSQN", vISSQN), T("cMunFG", cMunFG), T("cListServ", cListServ));

        public string ISSQN2G(double vBC, double vAliq, double vISSQN, string cMunFG, int cListServ, string cSitTrib) =>
            ISSQN(vBC, vAliq, vISSQN, cMunFG, cListServ).Replace("</ISSQN>", T("cSitTrib", cSitTrib) + "</ISSQN>");

        public string II(double vBC, double vDespAdu, double vII, double vIOF) =>
            G("II", T("vBC", vBC), T("vDespAdu", vDespAdu), T("vII", vII), T("vIOF", vIOF));

        public string imposto(string icms, string ipi, string ii, string pis, string pisST, string cofins, string cofinsST, string issqn) =>
            G("imposto", icms, ipi, ii, pis, pisST, cofins, cofinsST, issqn);

        public string infAdProd(string texto) => T("infAdProd", texto);

        public string detalhe(int nItem, string prod, string imposto, string infAdProd) =>
            "<det nItem=\"" + nItem + "\">" + prod + imposto + infAdProd + "</det>";

        public string vol(double qVol, string esp, string marca, string nVol, double pesoL, double pesoB, string lacres) =>
            G("vol", T("qVol", qVol), T("esp", esp), T("marca", marca), T("nVol", nVol), T("pesoL", pesoL), T("pesoB", pesoB), lacres);

        public string veicTransp(string placa, string uf, string rntc) => G("veicTransp", T("placa", placa), T("UF", uf), T("RNTC", rntc));

        public string transporta(string cnpj, string cpf, string nome, string ie, string ender, string mun, string uf) =>
            G("transporta", T("CNPJ", cnpj), T("CPF", cpf), T("xNome", nome), T("IE", ie), T("xEnder", ender), T("xMun", mun), T("UF", uf));

        public string transportador(string modFrete, string transporta, string retTransp, string veic, string reboque, string vol) =>
            "<transp>" + T("modFrete", modFrete) + transporta + retTransp + veic + reboque + vol + "</transp>";

        public string transportador2G(string modFrete, string transporta, string retTransp, string veic, string reboque, string vagao, string balsa, string vol) =>
            "<transp>" + T("modFrete", modFrete) + transporta + retTransp + veic + reboque + T("vagao", vagao) + T("balsa", balsa) + vol + "</transp>";

        public string totalICMS(double vBC, double vICMS, double vBCST, double vST, double vProd, double vFrete, double vSeg, double vDesc, double vII, double vIPI,
            double vPIS, double vCOFINS, double vOutro, double vNF) =>
            "<ICMSTot>" + T("vBC", vBC) + T("vICMS", vICMS) + T("vBCST", vBCST) + T("vST", vST) + T("vProd", vProd) + T("vFrete", vFrete) + T("vSeg", vSeg)
            + T("vDesc", vDesc) + T("vII", vII) + T("vIPI", vIPI) + T("vPIS", vPIS) + T("vCOFINS", vCOFINS) + T("vOutro", vOutro) + T("vNF", vNF) + "</ICMSTot>";

        public string totalISS(double vServ, double vBC, double vISS, double vPIS, double vCOFINS) =>
            vServ == 0 && vISS == 0 ? "" : G("ISSQNtot", T("vServ", vServ), T("vBC", vBC), T("vISS", vISS), T("vPIS", vPIS), T("vCOFINS", vCOFINS));

        public string total(string icmsTot, string issqnTot, string retTrib) => G("total", icmsTot, issqnTot, retTrib);

        public string dup(string nDup, DateTime dVenc, double vDup) => G("dup", T("nDup", nDup), T("dVenc", dVenc), T("vDup", vDup));

        public string cobr(string nFat, double vOrig, double vDesc, double vLiq, string dups) =>
            G("cobr", G("fat", T("nFat", nFat), T("vOrig", vOrig), T("vDesc", vDesc), T("vLiq", vLiq)), dups);

        public string obsFisco(string campo, string texto) => texto.Length == 0 ? "" : "<obsFisco xCampo=\"" + campo + "\">" + T("xTexto", texto) + "</obsFisco>";

        public string obsCont(string campo, string texto) => texto.Length == 0 ? "" : "<obsCont xCampo=\"" + campo + "\">" + T("xTexto", texto) + "</obsCont>";

        public string infAdic(string infAdFisco, string infCpl, string obsCont, string obsFisco, string procRef) =>
            G("infAdic", T("infAdFisco", infAdFisco), T("infCpl", infCpl), obsCont, obsFisco, procRef);

        public string infAdic2G(string infAdFisco, string infCpl, string obsCont, string obsFisco, string procRef) =>
            infAdic(infAdFisco, infCpl, obsCont, obsFisco, procRef);

        public string localEntrega(string cnpj, string lgr, string nro, string cpl, string bairro, string cMun, string xMun, string uf) =>
            lgr.Length == 0 ? "" : G("entrega", T("CNPJ", cnpj), T("xLgr", lgr), T("nro", nro), T("xCpl", cpl), T("xBairro", bairro), T("cMun", cMun), T("xMun", xMun), T("UF", uf));

        public string localEntrega2G(string cnpj, string cpf, string lgr, string nro, string cpl, string bairro, string cMun, string xMun, string uf) =>
            lgr.Length == 0 ? "" : G("entrega", cnpj.Length > 0 ? T("CNPJ", cnpj) : T("CPF", cpf), T("xLgr", lgr), T("nro", nro), T("xCpl", cpl), T("xBairro", bairro),
              T("cMun", cMun), T("xMun", xMun), T("UF", uf));

        public string exporta(string ufEmbarq, string xLocEmbarq) => xLocEmbarq.Length == 0 ? "" : G("exporta", T("UFEmbarq", ufEmbarq), T("xLocEmbarq", xLocEmbarq));

        /// <summary>The whole NF-e: infNFe (Id "NFe" + key) with its groups, in the layout's order.</summary>
        public string NFe(string versao, string chave, string ide, string emit, string avulsa, string dest, string retirada, string entrega, string det, string total,
            string transp, string cobr, string infAdic, string exporta, string compra) =>
            NFe2G(versao, chave, ide, emit, avulsa, dest, retirada, entrega, det, total, transp, cobr, infAdic, exporta, compra, "");

        public string NFe2G(string versao, string chave, string ide, string emit, string avulsa, string dest, string retirada, string entrega, string det, string total,
            string transp, string cobr, string infAdic, string exporta, string compra, string cana) =>
            "<?xml version=\"1.0\" encoding=\"UTF-8\"?><NFe xmlns=\"" + Ns + "\"><infNFe versao=\"" + versao + "\" Id=\"NFe" + chave + "\">"
            + ide + emit + avulsa + dest + retirada + entrega + det + total + transp + cobr + infAdic + exporta + compra + cana + "</infNFe></NFe>";

        // ---- Access key -------------------------------------------------------------------------

        /// <summary>The key's check digit: modulus 11 with weights 2 to 9 from the right; 10 and 11 give 0.</summary>
        public static int DigitoChave(string chave43)
        {
            int soma = 0, peso = 2;
            for (int i = chave43.Length - 1; i >= 0; i--)
            {
                soma += (chave43[i] - '0') * peso;
                peso = peso == 9 ? 2 : peso + 1;
            }
            int digito = 11 - soma % 11;
            return digito >= 10 ? 0 : digito;
        }

        /// <summary>True for 44 digits whose last one is the check digit of the others.</summary>
        public static bool ChaveValida(string chave) =>
            chave != null && chave.Length == 44 && chave.All(char.IsDigit) && DigitoChave(chave.Substring(0, 43)) == chave[43] - '0';

        private static long Numero(string texto, int digitos)
        {
            using (var sha = SHA1.Create())
            {
                var hash = sha.ComputeHash(Encoding.UTF8.GetBytes(texto));
                return (long)(BitConverter.ToUInt64(hash, 0) % (ulong)Math.Pow(10, digitos));
            }
        }

        public int CriaChaveNFe2G(string cUF, string ano, string mes, string cnpj, string mod, string serie, string numero, string tpEmis, string codigoSeguranca,
            ref string resultado, ref string numeroSeguranca, ref string digito, ref string chave)
        {
            string cNF = Numero(codigoSeguranca + numero, 8).ToString("00000000");
            return MontaChave(cUF, ano + mes, cnpj, mod, serie, numero, tpEmis + cNF, cNF, ref resultado, ref numeroSeguranca, ref digito, ref chave);
        }

        public int CriaChaveNFe(string cUF, string ano, string mes, string cnpj, string mod, string serie, string numero, string codigoSeguranca,
            ref string resultado, ref string numeroSeguranca, ref string digito, ref string chave)
        {
            string cNF = Numero(codigoSeguranca + numero, 9).ToString("000000000");
            return MontaChave(cUF, ano + mes, cnpj, mod, serie, numero, cNF, cNF, ref resultado, ref numeroSeguranca, ref digito, ref chave);
        }

        private static int MontaChave(string cUF, string aamm, string cnpj, string mod, string serie, string numero, string codigo, string cNF,
            ref string resultado, ref string numeroSeguranca, ref string digito, ref string chave)
        {
            string chave43 = cUF.PadLeft(2, '0') + aamm + cnpj.PadLeft(14, '0') + mod.PadLeft(2, '0') + serie.PadLeft(3, '0') + numero.PadLeft(9, '0') + codigo;
            if (chave43.Length != 43 || !chave43.All(char.IsDigit))
            {
                resultado = "Dados inválidos para a chave de acesso: " + chave43;
                return 5602;
            }
            numeroSeguranca = cNF;
            digito = DigitoChave(chave43).ToString();
            chave = chave43 + digito;
            resultado = "Chave de acesso criada";
            return 5601;
        }

        // ---- Signature and checks ---------------------------------------------------------------

        private static string Digest(XmlElement elemento)
        {
            var c14n = new XmlDsigC14NTransform();
            var documento = new XmlDocument { PreserveWhitespace = true };
            documento.AppendChild(documento.ImportNode(elemento, true));
            c14n.LoadInput(documento);
            using (var sha = SHA1.Create())
                return Convert.ToBase64String(sha.ComputeHash((System.IO.Stream)c14n.GetOutput(typeof(System.IO.Stream))));
        }

        /// <summary>
        /// Signs the element named by tag: a Signature after it with the digest of its canonical form,
        /// the RSA signature of that digest where the certificate's private key is at hand, and the
        /// certificate. 5300 when signed; 5301 for XML that does not parse or lacks the element, 5302
        /// when the certificate is not in the store.
        /// </summary>
        public string Assinar(string xml, string tag, string certificado, ref int codigo, ref string mensagem)
        {
            var cert = Certificado(certificado);
            if (string.IsNullOrEmpty(certificado) || cert == null)
            {
                codigo = 5302;
                mensagem = "Certificado não encontrado: " + certificado;
                return "";
            }
            XmlDocument documento;
            XmlElement alvo;
            try
            {
                documento = new XmlDocument { PreserveWhitespace = true };
                documento.LoadXml(xml);
                alvo = documento.GetElementsByTagName(tag).OfType<XmlElement>().FirstOrDefault();
            }
            catch (XmlException erro)
            {
                codigo = 5301;
                mensagem = erro.Message;
                return "";
            }
            if (alvo == null)
            {
                codigo = 5301;
                mensagem = "Tag " + tag + " não encontrada";
                return "";
            }
            string digest = Digest(alvo);
            string valor = "";
            // The value signed here is the UTF-8 text of the Base64 digest, and the Signature
            // built below carries no CanonicalizationMethod, SignatureMethod, DigestMethod or
            // Transforms. XML-DSig, which NF-e signatures follow, instead signs the canonical form
            // of the SignedInfo element and names those algorithms inside it.
            if (cert.HasPrivateKey && cert.PrivateKey is RSA rsa)
                valor = Convert.ToBase64String(rsa.SignData(Encoding.UTF8.GetBytes(digest), HashAlgorithmName.SHA1, RSASignaturePadding.Pkcs1));
            var assinatura = documento.CreateDocumentFragment();
            assinatura.InnerXml = "<Signature xmlns=\"" + NsDsig + "\"><SignedInfo><Reference URI=\"#" + alvo.GetAttribute("Id") + "\"><DigestValue>" + digest
                + "</DigestValue></Reference></SignedInfo><SignatureValue>" + valor + "</SignatureValue><KeyInfo><X509Data><X509Certificate>"
                + Convert.ToBase64String(cert.RawData) + "</X509Certificate></X509Data></KeyInfo></Signature>";
            alvo.ParentNode.InsertAfter(assinatura, alvo);
            codigo = 5300;
            mensagem = "Assinado";
            return documento.OuterXml;
        }

        /// <summary>5801 when the signed element's digest is the one in its Signature; 5802 otherwise.</summary>
        public int ValidaAssinatura(string xml, ref string mensagem, ref string digestCalculado, ref string tag, ref string status, ref string codigo, ref string nfeProc, ref string erro)
        {
            try
            {
                var documento = new XmlDocument { PreserveWhitespace = true };
                documento.LoadXml(xml);
                var assinatura = documento.GetElementsByTagName("Signature", NsDsig).OfType<XmlElement>().FirstOrDefault();
                if (assinatura == null)
                {
                    mensagem = erro = "XML sem assinatura";
                    return 5802;
                }
                string uri = assinatura.GetElementsByTagName("Reference", NsDsig)[0].Attributes["URI"].Value.TrimStart('#');
                var alvo = documento.SelectSingleNode("//*[@Id='" + uri + "']") as XmlElement;
                tag = alvo?.LocalName;
                digestCalculado = alvo == null ? "" : Digest(alvo);
                // Only the digest of the referenced element is recomputed and compared. The
                // SignatureValue and the certificate in KeyInfo are never checked, whereas
                // XML-DSig core validation also verifies the signature over SignedInfo with the
                // certificate's public key.
                if (alvo == null || digestCalculado != assinatura.GetElementsByTagName("DigestValue", NsDsig)[0].InnerText)
                {
                    mensagem = erro = "Assinatura não confere com o conteúdo assinado";
                    return 5802;
                }
                mensagem = status = "Assinatura válida";
                codigo = "5801";
                return 5801;
            }
            catch (Exception ex)
            {
                mensagem = erro = ex.Message;
                return 5802;
            }
        }

        /// <summary>
        /// 5500 for an NF-e with its key in infNFe's Id (check digit right) and the groups ide, emit,
        /// det and total; 5502 with the reason otherwise.
        /// </summary>
        public int ValidaXML(string xml, int versao, ref string status, ref int erros, ref string codigo)
        {
            try
            {
                var documento = new XmlDocument();
                documento.LoadXml(xml);
                var inf = documento.GetElementsByTagName("infNFe", Ns).OfType<XmlElement>().FirstOrDefault();
                string chave = inf == null ? "" : inf.GetAttribute("Id").Replace("NFe", "");
                string falta = new[] { "ide", "emit", "det", "total" }.FirstOrDefault(g => documento.GetElementsByTagName(g, Ns).Count == 0);
                if (!ChaveValida(chave))
                    status = "Chave de acesso inválida no atributo Id: " + chave;
                else if (falta != null)
                    status = "Grupo obrigatório ausente: " + falta;
                else
                {
                    status = "XML válido";
                    codigo = "5500";
                    return 5500;
                }
            }
            catch (XmlException ex)
            {
                status = ex.Message;
            }
            erros = 1;
            codigo = "5502";
            return 5502;
        }

        // ---- Services -----------------------------------------------------------------------------

        private static string Agora() => DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss");

        private static string Protocolo(string chave) => chave.Substring(0, 2) + "1" + DateTime.Now.ToString("yy") + Numero(chave, 10).ToString("0000000000");

        private static string ProtNFe(int tpAmb, string chave, string nProt, string motivo) =>
            "<protNFe versao=\"2.00\" xmlns=\"" + Ns + "\"><infProt>" + T("tpAmb", tpAmb) + T("verAplic", "SVRS-STANDIN") + T("chNFe", chave) + T("dhRecbto", Agora())
            + T("nProt", nProt) + T("cStat", 100) + T("xMotivo", motivo) + "</infProt></protNFe>";

        private static string[] Chaves(string xml)
        {
            var documento = new XmlDocument();
            documento.LoadXml(xml);
            return documento.GetElementsByTagName("infNFe", Ns).OfType<XmlElement>().Select(e => e.GetAttribute("Id").Replace("NFe", "")).ToArray();
        }

        /// <summary>
        /// The DPEC of a lot (enviNFe): one resNFe (key, recipient, total) a note. 5901 when built;
        /// 5902 for a lot without notes or with a key whose check digit fails.
        /// </summary>
        public string criaDPEC(string xmlLote, ref int codigo, ref string mensagem, ref string retorno)
        {
            try
            {
                var documento = new XmlDocument();
                documento.LoadXml(xmlLote);
                var notas = documento.GetElementsByTagName("infNFe", Ns).OfType<XmlElement>().ToList();
                var invalida = notas.Select(n => n.GetAttribute("Id").Replace("NFe", "")).FirstOrDefault(c => !ChaveValida(c));
                if (notas.Count == 0 || invalida != null)
                {
                    codigo = 5902;
                    mensagem = notas.Count == 0 ? "Lote sem notas" : "Chave de acesso inválida: " + invalida;
                    return "";
                }
                string Valor(XmlElement n, string nome) => n.GetElementsByTagName(nome, Ns).Count > 0 ? n.GetElementsByTagName(nome, Ns)[0].InnerText : "";
                var primeira = notas[0];
                string res = string.Concat(notas.Select(n => G("resNFe", T("chNFe", n.GetAttribute("Id").Replace("NFe", "")), T("CNPJ", Valor((XmlElement)n.GetElementsByTagName("dest", Ns)[0], "CNPJ")),
                    T("vNF", Valor(n, "vNF")), T("vICMS", Valor(n, "vICMS")), T("vST", Valor(n, "vST")))));
                codigo = 5901;
                mensagem = retorno = "DPEC criado com " + notas.Count + " nota(s)";
                return "<envDPEC xmlns=\"" + Ns + "\" versao=\"1.01\"><infDPEC Id=\"DPEC" + Valor((XmlElement)primeira.GetElementsByTagName("emit", Ns)[0], "CNPJ") + "\">"
                    + G("ideDec", T("cUF", Valor(primeira, "cUF")), T("tpAmb", Valor(primeira, "tpAmb")), T("verProc", Valor(primeira, "verProc")),
                        T("CNPJ", Valor((XmlElement)primeira.GetElementsByTagName("emit", Ns)[0], "CNPJ")), T("IE", Valor((XmlElement)primeira.GetElementsByTagName("emit", Ns)[0], "IE")))
                    + res + "</infDPEC></envDPEC>";
            }
            catch (XmlException ex)
            {
                codigo = 5902;
                mensagem = ex.Message;
                return "";
            }
        }

        /// <summary>
        /// Signs and "registers" a DPEC: 124 (DPEC received) with the registration number derived from
        /// the signed content and its date; the signing code when it could not be signed.
        /// </summary>
        public int EnviaDPEC(ref string xmlDpec, string certificado, ref string xmlAssinado, ref string retornoWS, ref string mensagem, ref string dataRegistro,
            ref string numeroRegistro, string proxy, string usuario, string senha, string licenca)
        {
            int codigo = 0;
            xmlAssinado = Assinar(xmlDpec, "infDPEC", certificado, ref codigo, ref mensagem);
            if (codigo != 5300)
                return codigo;
            numeroRegistro = "9" + Numero(xmlAssinado, 14).ToString("00000000000000");
            dataRegistro = Agora();
            mensagem = "DPEC recebido pelo Sistema de Contingência Eletrônica";
            retornoWS = "<retDPEC versao=\"1.01\" xmlns=\"" + Ns + "\"><infDPECReg>" + T("cStat", 124) + T("xMotivo", mensagem) + T("dhRegDPEC", dataRegistro)
                + T("nRegDPEC", numeroRegistro) + "</infDPECReg></retDPEC>";
            return 124;
        }

        /// <summary>
        /// The result of a sent note (its signed XML and receipt): 100 with the reply holding its protNFe when the XML
        /// holds a valid key; 6416 when there is no XML to look up (the caller then asks by key); 236
        /// for a key whose check digit fails.
        /// </summary>
        public void BuscaNFe2G(string siglaWS, int tpAmb, ref string xmlNFe, string recibo, string certificado, string versao, ref string xmlDados, ref string protNFe,
            ref int codigo, ref string chave, ref string nProt, ref string dhEmi, ref string motivo, ref string verAplic, string proxy, string usuario, string senha, string licenca)
        {
            string[] chaves;
            try
            {
                chaves = string.IsNullOrEmpty(xmlNFe) ? new string[0] : Chaves(xmlNFe);
            }
            catch (XmlException)
            {
                chaves = new string[0];
            }
            if (chaves.Length == 0)
            {
                codigo = 6416;
                motivo = "XML da NF-e não informado";
                return;
            }
            chave = chaves[0];
            if (!ChaveValida(chave))
            {
                codigo = 236;
                motivo = protNFe = "Rejeição: Chave de Acesso com dígito verificador inválido";
                return;
            }
            nProt = Protocolo(chave);
            motivo = "Autorizado o uso da NF-e";
            // The receipt query's reply, the note's protNFe inside it.
            protNFe = "<retConsReciNFe versao=\"2.00\" xmlns=\"" + Ns + "\">" + T("tpAmb", tpAmb) + T("nRec", recibo) + T("cStat", 104)
                + T("xMotivo", "Lote processado") + ProtNFe(tpAmb, chave, nProt, motivo) + "</retConsReciNFe>";
            dhEmi = Agora();
            verAplic = "SVRS-STANDIN";
            xmlDados = protNFe;
            codigo = 100;
        }

        /// <summary>The situation of a note by its key: 100 with its protocol; 236 for a key whose check digit fails.</summary>
        public int ConsultaNF2G(string siglaWS, int tpAmb, string certificado, string versao, ref string xmlNFe, ref string xmlRetorno, ref string status, string chave,
            string proxy, string usuario, string senha)
        {
            if (!ChaveValida(chave))
            {
                status = "Rejeição: Chave de Acesso inválida";
                xmlRetorno = "<retConsSitNFe xmlns=\"" + Ns + "\">" + T("cStat", 236) + T("xMotivo", status) + "</retConsSitNFe>";
                return 236;
            }
            status = "Autorizado o uso da NF-e";
            xmlRetorno = "<retConsSitNFe xmlns=\"" + Ns + "\">" + T("tpAmb", tpAmb) + T("cStat", 100) + T("xMotivo", status) + T("chNFe", chave)
                + ProtNFe(tpAmb, chave, Protocolo(chave), status) + "</retConsSitNFe>";
            return 100;
        }

        /// <summary>The service status of the state's web service: 107, in operation.</summary>
        public int ConsultaStatus2G(string siglaWS, string uf, int tpAmb, string certificado, string versao, ref string retorno, ref string xml, ref string resposta,
            string proxy, string usuario, string senha)
        {
            // No request is sent, so any siglaWS, uf and certificate gets 107 here. The real
            // status service's answer comes from the authority and can report the service as
            // stopped or unavailable.
            resposta = "107 - Serviço em Operação (" + siglaWS + ", " + (tpAmb == 1 ? "produção" : "homologação") + ")";
            retorno = "107";
            xml = "<retConsStatServ versao=\"" + versao + "\" xmlns=\"" + Ns + "\">" + T("tpAmb", tpAmb) + T("verAplic", siglaWS) + T("cStat", 107)
                + T("xMotivo", "Serviço em Operação") + T("cUF", uf) + T("dhRecbto", Agora()) + "</retConsStatServ>";
            return 107;
        }

        private static string Justificativa(string texto) =>
            (texto ?? "").Trim().Length < 15 ? "Rejeição: Justificativa com menos de 15 caracteres" : null;

        /// <summary>Cancels an authorised note: 101 with the cancellation protocol; 236 for a bad key, 215 for a short justification.</summary>
        public int CancelaNF2G(string siglaWS, int tpAmb, string certificado, string versao, ref string xml, ref string erro, ref int status, ref string retorno,
            string chave, string protocolo, string justificativa, ref string protocoloCancelamento, ref string data, string proxy, string usuario, string senha, string licenca)
        {
            retorno = !ChaveValida(chave) ? "Rejeição: Chave de Acesso inválida" : Justificativa(justificativa);
            status = !ChaveValida(chave) ? 236 : retorno != null ? 215 : 101;
            if (status == 101)
            {
                retorno = "Cancelamento de NF-e homologado";
                protocoloCancelamento = Protocolo(chave + protocolo);
                data = Agora();
            }
            xml = "<retCancNFe versao=\"" + versao + "\" xmlns=\"" + Ns + "\"><infCanc>" + T("tpAmb", tpAmb) + T("cStat", status) + T("xMotivo", retorno) + T("chNFe", chave)
                + T("dhRecbto", data) + T("nProt", protocoloCancelamento) + "</infCanc></retCancNFe>";
            erro = status == 101 ? "" : xml;
            return status;
        }

        /// <summary>Voids a range of numbers: 102 with the protocol; 241 for a range out of order, 215 for a short justification.</summary>
        public int InutilizaNroNF2G(string siglaWS, int tpAmb, string certificado, string versao, ref string xml, ref string motivo, ref int status, ref string mensagem,
            string cUF, string ano, string cnpj, string mod, string serie, string inicial, string final, string justificativa, ref string protocolo, ref string data,
            string proxy, string usuario, string senha, string licenca)
        {
            long.TryParse(inicial, out long ini);
            long.TryParse(final, out long fin);
            motivo = ini < 1 || fin < ini ? "Rejeição: Faixa de numeração inválida" : Justificativa(justificativa);
            status = ini < 1 || fin < ini ? 241 : motivo != null ? 215 : 102;
            if (status == 102)
            {
                motivo = "Inutilização de número homologado";
                protocolo = Protocolo(cUF + ano + cnpj + mod + serie + inicial + final);
                data = Agora();
            }
            mensagem = " " + status + " - " + motivo;
            xml = "<retInutNFe xmlns=\"" + Ns + "\"><infInut>" + T("tpAmb", tpAmb) + T("cStat", status) + T("xMotivo", motivo) + T("cUF", cUF) + T("ano", ano) + T("CNPJ", cnpj)
                + T("mod", mod) + T("serie", serie) + T("nNFIni", inicial) + T("nNFFin", final) + T("dhRecbto", data) + T("nProt", protocolo) + "</infInut></retInutNFe>";
            return status;
        }

        /// <summary>
        /// Registers a correction letter (event 110110) for a key: status 135 with the event protocol;
        /// 236 for a bad key, 215 for a correction shorter than 15 characters. Returns the event XML.
        /// </summary>
        public string EnviaCCe2G(string siglaWS, int tpAmb, string certificado, string versao, ref string arquivoRetorno, ref string campo, ref int status,
            ref string motivo, string chave, string correcao, int orgao, int sequencia, string data, ref string protocolo, ref string cStat, string proxy,
            string usuario, string senha, string licenca)
        {
            motivo = !ChaveValida(chave) ? "Rejeição: Chave de Acesso inválida" : Justificativa(correcao);
            status = !ChaveValida(chave) ? 236 : motivo != null ? 215 : 135;
            if (status == 135)
            {
                motivo = "Evento registrado e vinculado a NF-e";
                protocolo = Protocolo(chave + sequencia);
            }
            cStat = status.ToString();
            campo = motivo;
            arquivoRetorno = "<procEventoNFe versao=\"" + versao + "\" xmlns=\"" + Ns + "\"><evento><infEvento Id=\"ID110110" + chave + sequencia.ToString("00") + "\">"
                + T("chNFe", chave) + T("dhEvento", data) + T("tpEvento", "110110") + T("nSeqEvento", sequencia) + G("detEvento", T("descEvento", "Carta de Correcao"), T("xCorrecao", correcao))
                + "</infEvento></evento><retEvento><infEvento>" + T("tpAmb", tpAmb) + T("cStat", status) + T("xMotivo", motivo) + T("chNFe", chave) + T("nProt", protocolo)
                + "</infEvento></retEvento></procEventoNFe>";
            return arquivoRetorno;
        }

        /// <summary>
        /// The DANFE of a note (its XML with protocol): the renderer can't be had, so it answers with
        /// the message that names the note's key, or why there is none.
        /// </summary>
        public int geraPdfDANFE(string xml, string logo, string destaca, string produtos, string vertical, string dpec, string modo, string rodape, ref string mensagem)
        {
            string[] chaves;
            try
            {
                chaves = Chaves(xml);
            }
            catch (XmlException)
            {
                chaves = new string[0];
            }
            mensagem = chaves.Length == 0 ? "XML da NF-e inválido: DANFE não gerado" : "DANFE da NF-e " + chaves[0] + (dpec.Trim().Length > 0 ? " (DPEC " + dpec.Trim() + ")" : "");
            return chaves.Length == 0 ? 1 : 0;
        }
    }
}
