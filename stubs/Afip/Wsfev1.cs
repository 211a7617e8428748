// A small working replacement of the tax authority's electronic invoicing service (WSFEv1) and of its
// client, found by CreateObject("WSFEv1"); only the members FacturaElectronica.vb calls. The service keeps
// a ledger of the vouchers it authorised, per issuer, voucher type and point of sale, in the file
// wsfe.xml of Servicio.Carpeta. CAESolicitar checks the ticket (issued by the WSAA stand-in), the
// sequence, the receiver's CUIT and the totals, then approves (a new CAE) or refuses saying why.
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Security.Cryptography;
using System.Xml.Linq;

namespace AfipStandIn
{
    [ComVisible(true), ProgId("WSFEv1")]
    public class WSFEv1
    {
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        static string Libro { get { return Path.Combine(Servicio.Carpeta, "wsfe.xml"); } }
        XElement pedido, comprobante;

        public string Version { get { return "WSFEv1 local 1.0"; } }
        public string InstallDir { get { return Servicio.Carpeta; } }
        public string Token { get; set; }
        public string Sign { get; set; }
        public string Cuit { get; set; }
        public bool Reprocesar { get; set; }
        public string AppServerStatus { get; private set; }
        public string DbServerStatus { get; private set; }
        public string AuthServerStatus { get; private set; }
        public string Resultado { get; private set; }
        public string CbteNro { get; private set; }
        public string Cae { get; private set; }
        public string Vencimiento { get; private set; }
        public string FechaCbte { get; private set; }
        public string ImpTotal { get; private set; }
        public string EmisionTipo { get; private set; }
        public string Reproceso { get; private set; }
        public string Obs { get; private set; }
        public string ErrMsg { get; private set; }
        public string XmlRequest { get; private set; }
        public string XmlResponse { get; private set; }
        public string Traceback { get; private set; }

        public WSFEv1()
        {
            Token = Sign = Cuit = AppServerStatus = DbServerStatus = AuthServerStatus = "";
            Resultado = CbteNro = Cae = Vencimiento = FechaCbte = ImpTotal = EmisionTipo = Reproceso = "";
            Obs = ErrMsg = XmlRequest = XmlResponse = Traceback = "";
        }

        /// <summary>
        /// Returns true without reading the WSDL or reaching any server, unlike the client, which
        /// builds its connection to the web service here.
        /// </summary>
        public bool Conectar(object cache, object wsdl, object proxy) { return true; }
        public string DebugLog() { return "servicio local: " + Libro; }

        public bool Dummy()
        {
            // All three statuses become "OK" without asking any server, unlike the client, which
            // takes them from the service's dummy answer.
            AppServerStatus = DbServerStatus = AuthServerStatus = "OK";
            return true;
        }

        // The last number authorised for this type and point of sale, "0" when none ("" and ErrMsg without a valid ticket).
        public string CompUltimoAutorizado(object tipo_cbte, object punto_vta)
        {
            if (!Autorizado()) return "";
            var ultimo = Comprobantes(N(tipo_cbte), N(punto_vta)).Select(c => (long)c.Attribute("cbt_desde")).DefaultIfEmpty(0).Max();
            return ultimo.ToString(Inv);
        }

        public bool CrearFactura(object concepto, object tipo_doc, object nro_doc, object tipo_cbte, object punto_vta,
            object cbt_desde, object cbt_hasta, object imp_total, object imp_tot_conc, object imp_neto, object imp_iva,
            object imp_trib, object imp_op_ex, object fecha_cbte, object fecha_venc_pago, object fecha_serv_desde,
            object fecha_serv_hasta, object moneda_id, object moneda_ctz)
        {
            pedido = new XElement("comprobante",
                new XAttribute("cuit", Cuit ?? ""), new XAttribute("concepto", N(concepto)),
                new XAttribute("tipo_doc", N(tipo_doc)), new XAttribute("nro_doc", N(nro_doc)),
                new XAttribute("tipo_cbte", N(tipo_cbte)), new XAttribute("punto_vta", N(punto_vta)),
                new XAttribute("cbt_desde", N(cbt_desde)), new XAttribute("cbt_hasta", N(cbt_hasta)),
                new XAttribute("imp_total", I(imp_total)), new XAttribute("imp_tot_conc", I(imp_tot_conc)),
                new XAttribute("imp_neto", I(imp_neto)), new XAttribute("imp_iva", I(imp_iva)),
                new XAttribute("imp_trib", I(imp_trib)), new XAttribute("imp_op_ex", I(imp_op_ex)),
                new XAttribute("fecha_cbte", S(fecha_cbte)), new XAttribute("fecha_venc_pago", S(fecha_venc_pago)),
                new XAttribute("fecha_serv_desde", S(fecha_serv_desde)), new XAttribute("fecha_serv_hasta", S(fecha_serv_hasta)),
                new XAttribute("moneda_id", S(moneda_id)), new XAttribute("moneda_ctz", S(moneda_ctz)));
            return true;
        }

        public bool AgregarCmpAsoc(object tipo, object pto_vta, object nro)
        {
            pedido.Add(new XElement("cbte_asoc", new XAttribute("tipo", N(tipo)), new XAttribute("pto_vta", N(pto_vta)), new XAttribute("nro", N(nro))));
            return true;
        }

        public bool AgregarIva(object iva_id, object base_imp, object importe)
        {
            pedido.Add(new XElement("iva", new XAttribute("iva_id", N(iva_id)), new XAttribute("base_imp", I(base_imp)), new XAttribute("importe", I(importe))));
            return true;
        }

        public bool AgregarTributo(object tributo_id, object desc, object base_imp, object alic, object importe)
        {
            pedido.Add(new XElement("tributo", new XAttribute("tributo_id", N(tributo_id)), new XAttribute("desc", S(desc)),
                new XAttribute("base_imp", I(base_imp)), new XAttribute("alic", I(alic)), new XAttribute("importe", I(importe))));
            return true;
        }

        // Checks the voucher built by CrearFactura and either authorises it (returns the CAE) or refuses it ("").
        public string CAESolicitar()
        {
            Resultado = Cae = Vencimiento = Obs = ErrMsg = "";
            EmisionTipo = "CAE";
            Reproceso = "N";
            XmlRequest = pedido.ToString();
            CbteNro = (string)pedido.Attribute("cbt_desde");
            if (Autorizado())
            {
                string tipo = (string)pedido.Attribute("tipo_cbte"), pto = (string)pedido.Attribute("punto_vta");
                long nro = (long)pedido.Attribute("cbt_desde");
                long ultimo = Comprobantes(tipo, pto).Select(c => (long)c.Attribute("cbt_desde")).DefaultIfEmpty(0).Max();
                var obs = new System.Collections.Generic.List<string>();
                if (nro != ultimo + 1 || (long)pedido.Attribute("cbt_hasta") != nro)
                    obs.Add("10016: El numero de comprobante " + nro + " no es el proximo a autorizar (" + (ultimo + 1) + ").");
                string doc = (string)pedido.Attribute("nro_doc");
                if (((string)pedido.Attribute("tipo_doc") == "80" || (string)pedido.Attribute("tipo_doc") == "86") && !CuitValido(doc))
                    obs.Add("10015: El CUIT/CUIL del receptor " + doc + " no es valido (digito verificador).");
                decimal total = D("imp_total"), suma = D("imp_tot_conc") + D("imp_neto") + D("imp_op_ex") + D("imp_iva") + D("imp_trib");
                if (Math.Abs(total - suma) > 0.01m)
                    obs.Add("10048: El importe total " + total.ToString(Inv) + " no es la suma de neto, no gravado, exento, IVA y tributos (" + suma.ToString(Inv) + ").");
                decimal iva = pedido.Elements("iva").Sum(e => (decimal)e.Attribute("importe"));
                if (Math.Abs(iva - D("imp_iva")) > 0.01m)
                    obs.Add("10051: El IVA " + D("imp_iva").ToString(Inv) + " no es la suma de las alicuotas informadas (" + iva.ToString(Inv) + ").");
                decimal trib = pedido.Elements("tributo").Sum(e => (decimal)e.Attribute("importe"));
                if (Math.Abs(trib - D("imp_trib")) > 0.01m)
                    obs.Add("10056: Los tributos " + D("imp_trib").ToString(Inv) + " no son la suma de los informados (" + trib.ToString(Inv) + ").");
                if (new[] { "2", "3", "7", "8", "12", "13" }.Contains(tipo))
                {
                    var asoc = pedido.Element("cbte_asoc");
                    if (asoc == null || !Comprobantes((string)asoc.Attribute("tipo"), (string)asoc.Attribute("pto_vta"))
                            .Any(c => (string)c.Attribute("cbt_desde") == (string)asoc.Attribute("nro")))
                        obs.Add("10151: El comprobante asociado informado no existe entre los autorizados.");
                }
                Obs = string.Join(" ", obs);
                Resultado = obs.Count == 0 ? "A" : "R";
            }
            else
            {
                Resultado = "R";
            }
            if (Resultado == "A")
            {
                var b = new byte[8];
                using (var r = RandomNumberGenerator.Create()) r.GetBytes(b);
                // This CAE is "7" followed by 13 random digits, 14 digits in all, made locally
                // rather than issued by the tax authority.
                Cae = "7" + (BitConverter.ToUInt64(b, 0) % 10000000000000UL).ToString("D13", Inv);
                // The CAE expiry is fixed here at ten days after the voucher date, whereas the
                // real service states it in its answer.
                Vencimiento = DateTime.ParseExact((string)pedido.Attribute("fecha_cbte"), "yyyyMMdd", Inv).AddDays(10).ToString("yyyyMMdd", Inv);
                pedido.Add(new XAttribute("cae", Cae), new XAttribute("fch_venc_cae", Vencimiento), new XAttribute("resultado", "A"));
                var libro = File.Exists(Libro) ? XDocument.Load(Libro) : new XDocument(new XElement("autorizados"));
                libro.Root.Add(pedido);
                libro.Save(Libro);
            }
            XmlResponse = new XElement("respuesta", new XAttribute("resultado", Resultado), new XAttribute("cbte_nro", CbteNro),
                new XAttribute("cae", Cae), new XAttribute("vencimiento", Vencimiento), new XElement("obs", Obs), new XElement("errores", ErrMsg)).ToString();
            return Cae;
        }

        // Reads an authorised voucher back; "" with ErrMsg when it does not exist.
        public string CompConsultar(object tipo_cbte, object punto_vta, object cbte_nro)
        {
            Cae = Vencimiento = FechaCbte = ImpTotal = Resultado = ErrMsg = "";
            comprobante = null;
            if (!Autorizado()) return "";
            comprobante = Comprobantes(N(tipo_cbte), N(punto_vta)).FirstOrDefault(c => (string)c.Attribute("cbt_desde") == N(cbte_nro));
            if (comprobante == null)
            {
                ErrMsg = "602: No existen datos en nuestros registros para los parametros ingresados.";
                return "";
            }
            Cae = (string)comprobante.Attribute("cae");
            Vencimiento = (string)comprobante.Attribute("fch_venc_cae");
            FechaCbte = (string)comprobante.Attribute("fecha_cbte");
            ImpTotal = (string)comprobante.Attribute("imp_total");
            CbteNro = (string)comprobante.Attribute("cbt_desde");
            Resultado = "A";
            return Cae;
        }

        // A field of the voucher read by CompConsultar: ("nro_doc") or ("iva", 0, "importe").
        public string ObtenerCampoFactura(params object[] campos)
        {
            var e = comprobante;
            for (int i = 0; e != null && i < campos.Length - 1; i += 2)
                e = e.Elements(S(campos[i])).ElementAtOrDefault(Convert.ToInt32(campos[i + 1]));
            var a = e == null ? null : e.Attribute(S(campos[campos.Length - 1]));
            return a == null ? "" : a.Value;
        }

        bool Autorizado()
        {
            // The ticket is checked against the tickets file that the local WSAA wrote, not
            // against the tax authority.
            if (Servicio.TicketValido(Token, Sign)) return true;
            ErrMsg = "600: ValidacionDeToken: el ticket de acceso (token y sign) no fue emitido por el WSAA o esta vencido.";
            return false;
        }

        System.Collections.Generic.IEnumerable<XElement> Comprobantes(string tipo, string pto)
        {
            if (!File.Exists(Libro)) return Enumerable.Empty<XElement>();
            return XDocument.Load(Libro).Root.Elements("comprobante").Where(c =>
                (string)c.Attribute("cuit") == (Cuit ?? "") && (string)c.Attribute("tipo_cbte") == tipo && (string)c.Attribute("punto_vta") == pto);
        }

        // A CUIT/CUIL: 11 digits whose last is the modulo 11 check digit of the first ten.
        static bool CuitValido(string cuit)
        {
            if (cuit.Length != 11 || !cuit.All(char.IsDigit)) return false;
            int[] peso = { 5, 4, 3, 2, 7, 6, 5, 4, 3, 2 };
            int suma = 0;
            for (int i = 0; i < 10; i++) suma += (cuit[i] - '0') * peso[i];
            int dv = 11 - suma % 11;
            if (dv == 11) dv = 0;
            return dv != 10 && dv == cuit[10] - '0';
        }

        decimal D(string atributo) { return decimal.Parse((string)pedido.Attribute(atributo), Inv); }
        static string S(object o) { return o == null ? "" : Convert.ToString(o, Inv).Trim(); }
        // A number as the service keeps it: "001" and 1 are both "1".
        static string N(object o) { long n; return long.TryParse(S(o), NumberStyles.Integer, Inv, out n) ? n.ToString(Inv) : S(o); }
        static string I(object o) { return S(o) == "" ? "0" : decimal.Parse(S(o), NumberStyles.Number, Inv).ToString(Inv); }
    }
}
