// Plain stand-in for the Hasar 1st generation fiscal printer library (COM interop FiscalPrinterLib),
// with only the members LIBRERIA_FISCAL_HASAR.vb calls. A device is not rebuilt: each document goes
// to the journal "hasar.journal" (see Impresora.cs) and the answers come from what it was sent and
// from its running counters.
using System;
using System.Collections.Generic;
using FiscalStandIn;

namespace FiscalPrinterLib
{
    public enum ModelosDeImpresoras { MODELO_P320 = 8 }

    // Numbered text fields: the fields of the last answer, the reference documents.
    public class Campos
    {
        readonly Dictionary<int, string> v = new Dictionary<int, string>();
        public string this[int i] { get { string s; return v.TryGetValue(i, out s) ? s : ""; } set { v[i] = value; } }
        internal IEnumerable<KeyValuePair<int, string>> Todos { get { return v; } }
    }

    public class HASAR
    {
        readonly Impresora imp = new Impresora("hasar");

        public int Puerto { get; set; }
        public ModelosDeImpresoras Modelo { get; set; }
        // False: item prices include VAT.
        public bool PrecioBase { get; set; }
        public Campos DocumentoDeReferencia { get; private set; }
        public Campos Respuesta { get; private set; }

        public HASAR()
        {
            DocumentoDeReferencia = new Campos();
            Respuesta = new Campos();
        }

        public void Comenzar() { imp.Escribir("COMIENZA puerto " + Puerto + " modelo " + (int)Modelo); }

        public void Finalizar() { imp.Escribir("FINALIZA"); }

        public void TratarDeCancelarTodo() { imp.Cancelar(); }

        public void ReporteZ() { imp.CierreZ(); }

        public void DatosCliente(string nombre, string cuit, int tipoDocumento, int categoriaIva, string domicilio)
        {
            imp.Escribir("  CLIENTE " + nombre + " | doc " + tipoDocumento + " " + cuit + " | IVA " + categoriaIva + " | " + domicilio);
        }

        // Codes 48 and 65 are A invoices; the others (49, 66, 84) share the B/C counter.
        public void AbrirComprobanteFiscal(int codigo)
        {
            imp.Abrir("DF", codigo == 48 || codigo == 65 ? "FA" : "FBC", "COMPROBANTE FISCAL " + codigo);
        }

        // Codes 82 and 52 are A credit notes; the others (83, 53) share the B/C counter.
        public void AbrirDNFH(int codigo)
        {
            imp.Abrir("NC", codigo == 82 || codigo == 52 ? "NCA" : "NCBC", "DNFH " + codigo);
            foreach (KeyValuePair<int, string> r in DocumentoDeReferencia.Todos) imp.Escribir("  REFERENCIA " + r.Key + " " + r.Value);
        }

        public void ImprimirItem(string descripcion, double cantidad, double precio, double iva)
        {
            imp.Articulo(descripcion, cantidad, PrecioBase ? precio * (1 + iva / 100) : precio, iva, 0);
        }

        // Answer fields: 1 printer status, 2 fiscal status, 3 items, 4 total, 5 VAT, 6 paid (amounts
        // written as the program reads them, in its culture).
        public void Subtotal(bool imprime)
        {
            imp.Subtotal();
            Respuesta = new Campos();
            Respuesta[1] = imp.Error.ToString("X4");
            Respuesta[2] = (imp.Clase == null ? 0 : 0x2000).ToString("X4");
            Respuesta[3] = imp.Items.ToString();
            Respuesta[4] = Math.Round(imp.Total, 2).ToString();
            Respuesta[5] = Math.Round(imp.Iva, 2).ToString();
            Respuesta[6] = Math.Round(imp.Pagado, 2).ToString();
        }

        public void DescuentoGeneral(string descripcion, double monto, bool esDescuento)
        {
            imp.Ajuste(descripcion, esDescuento ? -monto : monto);
        }

        public void ImprimirPago(string texto, double monto) { imp.Pago(texto, monto); }

        public string UltimoDocumentoFiscalA { get { return imp["FA"].ToString(); } }
        public string UltimoDocumentoFiscalBC { get { return imp["FBC"].ToString(); } }
        public string UltimaNotaCreditoA { get { return imp["NCA"].ToString(); } }
        public string UltimaNotaCreditoBC { get { return imp["NCBC"].ToString(); } }

        public void CerrarComprobanteFiscal() { imp.Cerrar(); }

        public void CerrarDNFH() { imp.Cerrar(); }
    }
}
