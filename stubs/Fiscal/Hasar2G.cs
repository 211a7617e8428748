// Plain stand-in for the Hasar 2nd generation fiscal printer library (hfl.argentina, RG 3561, and
// Hasar_Funcs), with only the members LIBRERIA_FISCAL_HASAR_2G.vb calls. A device is not rebuilt: the
// "fiscal server" is this object itself, so conectar opens no socket and takes only an address of
// this machine. Each document goes to the journal "hasar2g.journal" (see Impresora.cs) and the
// answers come from what it was sent and from its running counters.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using FiscalStandIn;

namespace Hasar_Funcs
{
    public class AtributosDeTexto
    {
    }
}

namespace hfl.argentina
{
    public class HasarImpresoraFiscalRG3561
    {
        public enum TipoReporte { Z }
        public enum TiposComprobante { TiqueFacturaA, TiqueFacturaB, TiqueFacturaC, NotaDeCreditoA, TiqueNotaCreditoB }
        public enum CondicionesIVA { Gravado }
        public enum ModosDeMonto { NetoIncluyeIVA }
        public enum ModosDeImpuestosInternos { Absoluto }
        public enum ModosDeDisplay { MuestraAmbos }
        public enum ModosDePrecio { SinImpuestosInternosNiOtrosIVA }
        public enum UnidadesMedida { Unidades }
        public enum TiposDeAjustes { Recargo, DescuentoGeneral }
        public enum ModosDePago { SinDisplay }

        public class RespuestaConsultarVersion { }
        public class RespuestaImprimirPago { }
        public class RespuestaCerrarDocumento { }

        public class RespuestaAbrirDocumento
        {
            internal int numero;
            public int getNumeroComprobante() { return numero; }
        }

        public class RespuestaConsultarUltimoError
        {
            internal int codigo;
            internal string descripcion;
            public int getUltimoError() { return codigo; }
            public string getDescripcion() { return descripcion; }
        }

        public class RespuestaCerrarJornadaFiscal
        {
            public CerrarJornadaFiscalZ Z;
        }

        public class CerrarJornadaFiscalZ
        {
            internal Dictionary<string, double> z;
            internal DateTime fecha;
            double V(string k) { return Impresora.Valor(z, k); }
            int N(string k) { return (int)V(k); }
            public int getNumero() { return N("Z"); }
            public string getFecha() { return fecha.ToString("yyyy-MM-dd"); }
            public int getDF_CantidadEmitidos() { return N("DF_Emitidos"); }
            public int getDF_CantidadCancelados() { return N("DF_Cancelados"); }
            public double getDF_Total() { return V("DF_Total"); }
            public double getDF_TotalGravado() { return Math.Round(V("DF_Total") - V("DF_IVA") - V("DF_Tributos") - V("DF_Exento"), 2); }
            public double getDF_TotalNoGravado() { return V("DF_NoGravado"); }
            public double getDF_TotalExento() { return V("DF_Exento"); }
            public double getDF_TotalIVA() { return V("DF_IVA"); }
            public double getDF_TotalTributos() { return V("DF_Tributos"); }
            public int getNC_CantidadEmitidos() { return N("NC_Emitidos"); }
            public int getNC_CantidadCancelados() { return N("NC_Cancelados"); }
            public double getNC_Total() { return V("NC_Total"); }
            public double getNC_TotalGravado() { return Math.Round(V("NC_Total") - V("NC_IVA") - V("NC_Tributos") - V("NC_Exento"), 2); }
            public double getNC_TotalNoGravado() { return V("NC_NoGravado"); }
            public double getNC_TotalExento() { return V("NC_Exento"); }
            public double getNC_TotalIVA() { return V("NC_IVA"); }
            public double getNC_TotalTributos() { return V("NC_Tributos"); }
            public int getDNFH_CantidadEmitidos() { return N("DNFH_Emitidos"); }
            public double getDNFH_Total() { return V("DNFH_Total"); }
        }

        readonly Impresora imp = new Impresora("hasar2g");
        string registro;

        // The communication log: each connection is noted there.
        public void archivoRegistro(string archivo) { registro = archivo; }

        public void conectar(string servidor, int puerto)
        {
            IPAddress ip;
            if (servidor != "localhost" && !(IPAddress.TryParse(servidor, out ip) && IPAddress.IsLoopback(ip)))
                throw imp.Falla(1, "No hay servidor fiscal en " + servidor + ":" + puerto);
            if (registro != null) File.AppendAllText(registro, DateTime.Now.ToString("s") + " conectar " + servidor + ":" + puerto + Environment.NewLine);
        }

        public RespuestaCerrarJornadaFiscal CerrarJornadaFiscal(TipoReporte tipo)
        {
            return new RespuestaCerrarJornadaFiscal { Z = new CerrarJornadaFiscalZ { z = imp.CierreZ(), fecha = DateTime.Now } };
        }

        public void CargarDatosCliente(string razonSocial, string numeroDocumento, int responsabilidadIva, int tipoDocumento,
                                       string domicilio, string localidad, string linea3, string linea4)
        {
            imp.Escribir("  CLIENTE " + razonSocial + " | doc " + (char)tipoDocumento + " " + numeroDocumento + " | IVA " + (char)responsabilidadIva + " | " + domicilio + " | " + localidad);
        }

        public RespuestaAbrirDocumento AbrirDocumento(TiposComprobante tipo)
        {
            string clase = tipo == TiposComprobante.NotaDeCreditoA || tipo == TiposComprobante.TiqueNotaCreditoB ? "NC" : "DF";
            return new RespuestaAbrirDocumento { numero = (int)imp.Abrir(clase, tipo.ToString(), tipo.ToString()) };
        }

        /// <summary>
        /// Only the description, code, quantity, price, VAT rate and internal taxes reach the
        /// journal in this stub: the price is always booked as including VAT, with internal taxes
        /// as a fixed amount per unit, whatever the condition, amount mode, tax mode, price mode or
        /// unit arguments say. The real library sends all of these to the printer, which applies
        /// them.
        /// </summary>
        public void ImprimirItem(string descripcion, double cantidad, double precio, CondicionesIVA condicion, double iva,
                                 ModosDeMonto modoMonto, ModosDeImpuestosInternos modoImpuestos, double impuestosInternos,
                                 ModosDeDisplay display, ModosDePrecio modoPrecio, int unidadReferencia, string codigo,
                                 string codigoInterno, UnidadesMedida unidad)
        {
            imp.Articulo(descripcion + " [" + codigo + "]", cantidad, precio, iva, impuestosInternos);
        }

        public void ImprimirAjuste(string descripcion, double monto, ModosDeDisplay display, ModosDePrecio modoPrecio,
                                   string codigo, TiposDeAjustes tipo)
        {
            imp.Ajuste(descripcion + " (" + tipo + ")", tipo == TiposDeAjustes.Recargo ? monto : -monto);
        }

        public RespuestaImprimirPago ImprimirPago(string descripcion, double monto, ModosDePago modoPago, ModosDeDisplay display,
                                                  string descripcionAdicional, int codigoFormaPago, int cuotas, string cupon, string referencia)
        {
            imp.Pago(descripcion + " (forma " + codigoFormaPago + ")", monto);
            return new RespuestaImprimirPago();
        }

        public RespuestaCerrarDocumento CerrarDocumento()
        {
            imp.Cerrar();
            return new RespuestaCerrarDocumento();
        }

        public RespuestaConsultarUltimoError ConsultarUltimoError()
        {
            return new RespuestaConsultarUltimoError { codigo = imp.Error, descripcion = imp.ErrorDesc };
        }
    }
}
