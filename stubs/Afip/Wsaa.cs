// A small working replacement of the tax authority's authentication service (WSAA) and of its client,
// found by CreateObject("WSAA"); only the members FacturaElectronica.vb calls. CreateTRA builds the
// access request, SignTRA signs it (CMS, PKCS#7) with the certificate (.crt) and key (.key) files,
// LoginCMS checks that signature and the request and issues a ticket (token, sign, expiry) that
// AnalizarXml, Expirado and ObtenerTagXml read back. The service keeps the tickets it issued in
// Servicio.Carpeta, where the WSFEv1 stand-in checks them. Nothing goes over the network.
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Security.Cryptography;
using System.Security.Cryptography.Pkcs;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Xml.Linq;

namespace AfipStandIn
{
    // What the two local services share: their folder and the tickets issued.
    internal static class Servicio
    {
        public const string Carpeta = "/var/lib/lantevia/afip";
        static string Tickets { get { return Path.Combine(Carpeta, "wsaa.tickets"); } }

        public static string Fecha(DateTime d) { return d.ToString("yyyy-MM-ddTHH:mm:sszzz", CultureInfo.InvariantCulture); }

        public static string Aleatorio(int bytes)
        {
            var b = new byte[bytes];
            using (var r = RandomNumberGenerator.Create()) r.GetBytes(b);
            return Convert.ToBase64String(b);
        }

        public static void Guardo(string token, string sign, DateTime vence)
        {
            Directory.CreateDirectory(Carpeta);
            File.AppendAllText(Tickets, token + "\t" + sign + "\t" + Fecha(vence) + "\n");
        }

        // True when the pair was issued by LoginCMS and has not expired.
        public static bool TicketValido(string token, string sign)
        {
            if (string.IsNullOrEmpty(token) || !File.Exists(Tickets)) return false;
            return File.ReadAllLines(Tickets).Select(l => l.Split('\t'))
                .Any(c => c.Length == 3 && c[0] == token && c[1] == sign && DateTime.Parse(c[2], CultureInfo.InvariantCulture) > DateTime.Now);
        }
    }

    [ComVisible(true), ProgId("WSAA")]
    public class WSAA
    {
        XDocument analizado;
        public string Version { get { return "WSAA local 1.0"; } }
        public string InstallDir { get { return Servicio.Carpeta; } }
        public string Token { get; private set; }
        public string Sign { get; private set; }
        public string Excepcion { get; private set; }
        public string Traceback { get; private set; }

        public WSAA() { Token = Sign = Excepcion = Traceback = ""; }

        public bool Conectar(object cache, object wsdl, object proxy) { return true; }

        // The access request (TRA) for a service, valid for ttl seconds.
        public string CreateTRA(string service, int ttl)
        {
            var ahora = DateTime.Now;
            return new XElement("loginTicketRequest", new XAttribute("version", "1.0"),
                new XElement("header",
                    new XElement("uniqueId", ((long)(ahora - new DateTime(1970, 1, 1)).TotalSeconds).ToString()),
                    new XElement("generationTime", Servicio.Fecha(ahora.AddMinutes(-1))),
                    new XElement("expirationTime", Servicio.Fecha(ahora.AddSeconds(ttl)))),
                new XElement("service", service)).ToString(SaveOptions.DisableFormatting);
        }

        // The request signed with the certificate and its private key, as base64 CMS.
        public string SignTRA(string tra, string crt, string key)
        {
            return Intento(() =>
            {
                var cert = new X509Certificate2(crt).CopyWithPrivateKey(ClavePem.Leer(key));
                var cms = new SignedCms(new ContentInfo(Encoding.UTF8.GetBytes(tra)));
                cms.ComputeSignature(new CmsSigner(cert));
                return Convert.ToBase64String(cms.Encode());
            });
        }

        // The service side: checks the signature and the request, then issues and returns the ticket (TA).
        public string LoginCMS(string cms)
        {
            return Intento(() =>
            {
                var firmado = new SignedCms();
                firmado.Decode(Convert.FromBase64String(cms));
                firmado.CheckSignature(true);
                var tra = XDocument.Parse(Encoding.UTF8.GetString(firmado.ContentInfo.Content)).Root;
                var servicio = (string)tra.Element("service");
                var desde = DateTime.Parse((string)tra.Element("header").Element("generationTime"), CultureInfo.InvariantCulture);
                var hasta = DateTime.Parse((string)tra.Element("header").Element("expirationTime"), CultureInfo.InvariantCulture);
                if (servicio != "wsfe") throw new Exception("coe.notAuthorized: servicio no habilitado: " + servicio);
                if (desde > DateTime.Now || hasta <= DateTime.Now) throw new Exception("xml.generationTime.invalid: el pedido de acceso no esta vigente");
                string usuario = firmado.SignerInfos[0].Certificate.Subject;
                var ahora = DateTime.Now;
                var token = Convert.ToBase64String(Encoding.UTF8.GetBytes(new XElement("sso",
                    new XAttribute("id", Servicio.Aleatorio(9)), new XAttribute("service", servicio),
                    new XAttribute("uid", usuario), new XAttribute("exp_time", Servicio.Fecha(hasta))).ToString(SaveOptions.DisableFormatting)));
                var sign = Servicio.Aleatorio(96);
                Servicio.Guardo(token, sign, hasta);
                var ta = new XElement("loginTicketResponse", new XAttribute("version", "1.0"),
                    new XElement("header",
                        new XElement("source", "CN=wsaa local"), new XElement("destination", usuario),
                        new XElement("uniqueId", (string)tra.Element("header").Element("uniqueId")),
                        new XElement("generationTime", Servicio.Fecha(ahora)), new XElement("expirationTime", Servicio.Fecha(hasta))),
                    new XElement("credentials", new XElement("token", token), new XElement("sign", sign))).ToString(SaveOptions.DisableFormatting);
                AnalizarXml(ta);
                Token = token;
                Sign = sign;
                return ta;
            });
        }

        public bool AnalizarXml(string xml)
        {
            try { analizado = XDocument.Parse(xml); return true; }
            catch { analizado = null; return false; }
        }

        public string ObtenerTagXml(string tag)
        {
            var e = analizado == null ? null : analizado.Descendants(tag).FirstOrDefault();
            return e == null ? "" : e.Value;
        }

        // True when the analysed ticket has expired (or none was analysed).
        public bool Expirado
        {
            get
            {
                var hasta = ObtenerTagXml("expirationTime");
                return hasta == "" || DateTime.Parse(hasta, CultureInfo.InvariantCulture) <= DateTime.Now;
            }
        }

        T Intento<T>(Func<T> f)
        {
            Excepcion = Traceback = "";
            try { return f(); }
            catch (Exception ex)
            {
                Excepcion = ex.Message;
                Traceback = ex.ToString();
                throw;
            }
        }
    }

    // An RSA private key from a PEM file: PKCS#1 ("RSA PRIVATE KEY") or unencrypted PKCS#8 ("PRIVATE KEY").
    internal static class ClavePem
    {
        public static RSA Leer(string archivo)
        {
            var b64 = string.Concat(File.ReadAllLines(archivo).Where(l => !l.StartsWith("-----")).Select(l => l.Trim()));
            var d = new Der(Convert.FromBase64String(b64));
            d.Secuencia();
            d.Entero();
            if (d.Siguiente == 0x30)
            {   // PKCS#8: algorithm, then the PKCS#1 key in an octet string
                d.Saltar();
                d.Cabecera();
                d.Secuencia();
                d.Entero();
            }
            var p = new RSAParameters { Modulus = d.Entero(), Exponent = d.Entero() };
            int n = p.Modulus.Length, m = (n + 1) / 2;
            p.D = Der.Ajusto(d.Entero(), n);
            p.P = Der.Ajusto(d.Entero(), m);
            p.Q = Der.Ajusto(d.Entero(), m);
            p.DP = Der.Ajusto(d.Entero(), m);
            p.DQ = Der.Ajusto(d.Entero(), m);
            p.InverseQ = Der.Ajusto(d.Entero(), m);
            var rsa = new RSACryptoServiceProvider();
            rsa.ImportParameters(p);
            return rsa;
        }

        sealed class Der
        {
            readonly byte[] b;
            int i;
            public Der(byte[] datos) { b = datos; }
            public byte Siguiente { get { return b[i]; } }

            public int Cabecera()
            {
                i++;
                int l = b[i++];
                if (l < 0x80) return l;
                int n = l & 0x7f;
                l = 0;
                while (n-- > 0) l = (l << 8) | b[i++];
                return l;
            }

            public void Secuencia() { Cabecera(); }
            public void Saltar() { int l = Cabecera(); i += l; }

            // An INTEGER without its leading zero bytes.
            public byte[] Entero()
            {
                int l = Cabecera(), s = i;
                i += l;
                while (l > 1 && b[s] == 0) { s++; l--; }
                var v = new byte[l];
                Array.Copy(b, s, v, 0, l);
                return v;
            }

            public static byte[] Ajusto(byte[] v, int largo)
            {
                if (v.Length >= largo) return v;
                var r = new byte[largo];
                Array.Copy(v, 0, r, largo - v.Length, v.Length);
                return r;
            }
        }
    }
}
