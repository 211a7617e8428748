// Plain stand-in for a fiscal printer device, shared by the stand-ins of the fiscal printer
// libraries in this folder (a device is not rebuilt). Each document it is sent goes to a journal
// file, and its running counters (document numbers per type, totals since the last Z closing) to a
// counters file beside it, so numbers keep running across runs. Folder: environment variable
// LANTEVIA_FISCAL_DIR, by default "fiscal" beside the program; files <printer>.journal/.counters.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;

namespace FiscalStandIn
{
    internal sealed class Impresora
    {
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        public readonly string Carpeta;
        readonly string diario, contadores;
        readonly Dictionary<string, double> cnt = new Dictionary<string, double>();

        // The document in course: Clase is "DF" (invoice or ticket) or "NC" (credit note), null when none is open.
        public string Clase;
        public double Numero, Total, Iva, Tributos, Exento, Pagado;
        public int Items;
        // The last error the device answered, 0 and "" when the last document went well.
        public int Error;
        public string ErrorDesc = "";

        public Impresora(string nombre)
        {
            Carpeta = Environment.GetEnvironmentVariable("LANTEVIA_FISCAL_DIR");
            if (string.IsNullOrEmpty(Carpeta)) Carpeta = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "fiscal");
            Directory.CreateDirectory(Carpeta);
            diario = Path.Combine(Carpeta, nombre + ".journal");
            contadores = Path.Combine(Carpeta, nombre + ".counters");
            if (File.Exists(contadores))
                foreach (string l in File.ReadAllLines(contadores))
                    cnt[l.Substring(0, l.IndexOf('='))] = double.Parse(l.Substring(l.IndexOf('=') + 1), Inv);
        }

        public double this[string clave] { get { double v; return cnt.TryGetValue(clave, out v) ? v : 0; } }

        void Sumar(string clave, double v) { cnt[clave] = this[clave] + v; }

        void Guardar() { File.WriteAllLines(contadores, cnt.Select(p => p.Key + "=" + p.Value.ToString("R", Inv))); }

        public static string F(double v) { return Math.Round(v, 2).ToString("0.00", Inv); }

        public void Escribir(string linea)
        {
            File.AppendAllText(diario, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss ", Inv) + linea + Environment.NewLine);
        }

        public Exception Falla(int codigo, string desc)
        {
            Error = codigo;
            ErrorDesc = desc;
            Escribir("  ERROR " + codigo + ": " + desc);
            return new InvalidOperationException(desc);
        }

        void EnCurso(string que) { if (Clase == null) throw Falla(2, que + ": no hay documento abierto"); }

        // Opens a document of a class, numbered by the next value of its counter.
        public double Abrir(string clase, string contador, string nombre)
        {
            Cancelar();
            Sumar(contador, 1);
            Guardar();
            Clase = clase;
            Numero = this[contador];
            Total = Iva = Tributos = Exento = Pagado = Items = 0;
            Error = 0;
            ErrorDesc = "";
            Escribir("ABRE " + nombre + " Nro " + Numero);
            return Numero;
        }

        // precio includes VAT at tasaIva percent; tributo is a fixed other tax per unit.
        public void Articulo(string desc, double cant, double precio, double tasaIva, double tributo)
        {
            EnCurso("Articulo");
            double importe = cant * precio;
            Total += importe + cant * tributo;
            Iva += importe - importe / (1 + tasaIva / 100);
            Tributos += cant * tributo;
            if (tasaIva == 0) Exento += importe;
            Items++;
            Escribir("  ITEM " + desc + " | " + F(cant) + " x " + F(precio) + " | IVA " + F(tasaIva) + "% | " + F(importe));
        }

        // monto is added to the total (negative for a discount); the VAT moves in proportion.
        public void Ajuste(string desc, double monto)
        {
            EnCurso("Ajuste");
            if (Total != 0) Iva = Iva * (Total + monto) / Total;
            Total += monto;
            Escribir("  AJUSTE " + desc + " | " + F(monto));
        }

        public void Subtotal()
        {
            EnCurso("Subtotal");
            Escribir("  SUBTOTAL " + F(Total) + " | IVA " + F(Iva) + " | items " + Items);
        }

        public void Pago(string desc, double monto)
        {
            EnCurso("Pago");
            Pagado += monto;
            Escribir("  PAGO " + desc + " | " + F(monto));
        }

        public double Cerrar()
        {
            EnCurso("Cerrar");
            Sumar(Clase + "_Emitidos", 1);
            Sumar(Clase + "_Total", Total);
            Sumar(Clase + "_IVA", Iva);
            Sumar(Clase + "_Tributos", Tributos);
            Sumar(Clase + "_Exento", Exento);
            Guardar();
            Escribir("CIERRA Nro " + Numero + " | total " + F(Total) + " | IVA " + F(Iva) + " | pagado " + F(Pagado));
            Clase = null;
            return Numero;
        }

        public void Cancelar()
        {
            if (Clase == null) return;
            Sumar(Clase + "_Cancelados", 1);
            Guardar();
            Escribir("CANCELA Nro " + Numero);
            Clase = null;
        }

        // The totals since the last Z closing, by class: DF_Total, NC_IVA, DF_Emitidos...
        public Dictionary<string, double> Acumulados()
        {
            return cnt.Where(p => p.Key.StartsWith("DF_") || p.Key.StartsWith("NC_")).ToDictionary(p => p.Key, p => Math.Round(p.Value, 2));
        }

        // Z closing: numbers it, journals and returns the totals since the last one (plus "Z", its
        // number), and starts them again from zero.
        public Dictionary<string, double> CierreZ()
        {
            Cancelar();
            Sumar("Z", 1);
            Dictionary<string, double> z = Acumulados();
            foreach (string k in z.Keys) cnt.Remove(k);
            Guardar();
            z["Z"] = this["Z"];
            Escribir("CIERRE Z Nro " + z["Z"] + " | " + string.Join(" | ", z.Where(p => p.Key != "Z").Select(p => p.Key + " " + F(p.Value))));
            return z;
        }

        public static double Valor(Dictionary<string, double> z, string clave)
        {
            double v;
            return z.TryGetValue(clave, out v) ? v : 0;
        }
    }
}
