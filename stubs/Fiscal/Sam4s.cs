// Plain stand-in for the Sam4s fiscal printer driver (Sam4sFiscalDriver), with only the members
// LIBRERIA_FISCAL_SAM4S_2G.vb calls: a serial port that is only noted, and operations given by name
// and parameters. A device is not rebuilt: each document goes to the journal "sam4s.journal" (see
// Impresora.cs) and the answers come from what it was sent and from its running counters.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using FiscalStandIn;

namespace Sam4sFiscalDriver
{
    public class Sam4sFiscalDriver
    {
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        readonly Impresora imp = new Impresora("sam4s");
        readonly Dictionary<string, object> par = new Dictionary<string, object>();
        readonly Dictionary<string, object> ret = new Dictionary<string, object>();
        int baudios, puerto, tipoEnCurso;
        string operacion = "";

        public int SerialBaudSet(int velocidad)
        {
            baudios = velocidad;
            return velocidad > 0 ? 1 : 0;
        }

        public void SerialPortClose() { puerto = 0; }

        /// <summary>
        /// Here this only stores the port number, and only when a baud rate above zero was set
        /// first; IFOpSend fails every operation while it is 0. No serial port is opened, unlike
        /// the real driver, which opens that port to talk to the printer.
        /// </summary>
        public int SerialPortOpen(int numero)
        {
            puerto = baudios > 0 ? numero : 0;
            return puerto > 0 ? 1 : 0;
        }

        public void IFOpBegin(string nombre)
        {
            operacion = nombre;
            par.Clear();
            ret.Clear();
        }

        public void IFOpParamSet(string nombre, string valor) { par[nombre] = valor; }
        public void IFOpParamFloatSet(string nombre, double valor) { par[nombre] = valor; }
        public void IFOpParamIntSet(string nombre, int valor) { par[nombre] = valor; }

        public int IFOpErrorGet() { return imp.Error; }
        public string IFOpErrorDescGet() { return imp.ErrorDesc; }

        public string IFOpRetGet(string nombre) { object v; return ret.TryGetValue(nombre, out v) ? Convert.ToString(v, Inv) : ""; }
        public int IFOpRetIntGet(string nombre) { object v; return ret.TryGetValue(nombre, out v) ? Convert.ToInt32(v) : 0; }
        public double IFOpRetFloatGet(string nombre) { object v; return ret.TryGetValue(nombre, out v) ? Convert.ToDouble(v) : 0; }

        string S(string nombre) { object v; return par.TryGetValue(nombre, out v) ? Convert.ToString(v, Inv) : ""; }
        double D(string nombre) { object v; return par.TryGetValue(nombre, out v) ? Convert.ToDouble(v) : 0; }

        void Abrir(string clase, string contador, int tipo, string nombre)
        {
            imp.Abrir(clase, contador, nombre);
            if (par.Count > 0) imp.Escribir("  CLIENTE " + string.Join(" | ", par.Select(p => p.Key + " " + p.Value)));
            tipoEnCurso = tipo;
        }

        // Sends the operation begun by IFOpBegin: 1 when the device took it, 0 with IFOpErrorGet/IFOpErrorDescGet set.
        public int IFOpSend(int modo)
        {
            try
            {
                if (puerto == 0) throw imp.Falla(1, "Puerto serial cerrado");
                bool a = S("ClienteResponsabilidad") == "I";
                switch (operacion)
                {
                    case "DocumentoEnCurso": ret["CodigoTipo"] = tipoEnCurso; break;
                    case "Cancelar": imp.Cancelar(); tipoEnCurso = 0; break;
                    case "AbrirTique": Abrir("DF", "T", 83, "TIQUE"); break;
                    case "AbrirFactura": Abrir("DF", a ? "FA" : "FB", a ? 81 : 82, a ? "FACTURA A" : "FACTURA B"); break;
                    case "AbrirNotaCredito": Abrir("NC", a ? "NCA" : "NCB", a ? 112 : 113, a ? "NOTA CREDITO A" : "NOTA CREDITO B"); break;
                    case "ItemVenta": imp.Articulo(S("Descripcion") + " [" + S("CodigoProducto") + "]", D("Cantidad"), D("Precio"), D("IVA"), 0); break;
                    case "DescuentoGeneral": imp.Ajuste(S("Descripcion"), -D("Monto")); break;
                    case "RecargoGeneral": imp.Ajuste(S("Descripcion"), D("Monto")); break;
                    case "SubtotalInfo": imp.Subtotal(); ret["Subtotal"] = Math.Round(imp.Total, 2); break;
                    case "Pago": imp.Pago(S("Descripcion") + " (tipo " + S("CodigoTipo") + ")", D("Monto")); break;
                    case "Cerrar": ret["Numero"] = imp.Cerrar(); tipoEnCurso = 0; break;
                    case "CierreZ":
                        Dictionary<string, double> z = imp.CierreZ();
                        tipoEnCurso = 0;
                        ret["Numero"] = z["Z"];
                        ret["MontoVenta"] = Impresora.Valor(z, "DF_Total");
                        ret["MontoIVAVenta"] = Impresora.Valor(z, "DF_IVA");
                        ret["MontoOtrosTributosVenta"] = Impresora.Valor(z, "DF_Tributos");
                        ret["MontoCredito"] = Impresora.Valor(z, "NC_Total");
                        ret["MontoIVACredito"] = Impresora.Valor(z, "NC_IVA");
                        ret["MontoOtrosTributosCredito"] = Impresora.Valor(z, "NC_Tributos");
                        break;
                    case "ComenzarDescargaReporte":
                        // The report of totals and subtotals since the last Z closing, as a file beside the journal.
                        string archivo = Path.Combine(imp.Carpeta, "reporte_" + S("TipoReporte") + "_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".txt");
                        File.WriteAllLines(archivo, new[] { "Ultimo cierre Z: " + imp["Z"] }.Concat(imp.Acumulados().Select(p => p.Key + " " + Impresora.F(p.Value))));
                        imp.Escribir("REPORTE " + archivo);
                        ret["NombreArchivo"] = archivo;
                        break;
                    default: throw imp.Falla(3, "Operacion desconocida: " + operacion);
                }
                imp.Error = 0;
                imp.ErrorDesc = "";
                return 1;
            }
            catch (InvalidOperationException)
            {
                return 0;
            }
        }
    }
}
