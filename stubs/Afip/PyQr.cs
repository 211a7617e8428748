// A stand-in for the QR library of electronic invoices, found by CreateObject("PyQR"); only the members
// CodigoFacturaElectronica_QR.vb calls. GenerarImagen builds the verification URL of the voucher (its
// data as base64 JSON) and hands it on to NuGet QRCoder, which draws the QR image into the file that
// CrearArchivo named.
using System;
using System.Drawing.Imaging;
using System.Globalization;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using QRCoder;

namespace AfipStandIn
{
    [ComVisible(true), ProgId("PyQR")]
    public class PyQR
    {
        public const string Url = "https://www.afip.gob.ar/fe/qr/?p=";
        string archivo = "";
        public string Extension { get; set; }

        public PyQR() { Extension = "PNG"; }

        // A new temporary file for the image, with the extension set.
        public string CrearArchivo()
        {
            archivo = Path.Combine(Path.GetTempPath(), "qr_" + Guid.NewGuid().ToString("N") + "." + Extension.ToLowerInvariant());
            return archivo;
        }

        public string GenerarImagen(object ver, object fecha, object cuit, object pto_vta, object tipo_cmp, object nro_cmp,
            object importe, object moneda, object ctz, object tipo_doc_rec, object nro_doc_rec, object tipo_cod_aut, object cod_aut)
        {
            var inv = CultureInfo.InvariantCulture;
            Func<object, string> num = o => Convert.ToDecimal(o ?? 0, inv).ToString(inv);
            Func<object, string> txt = o => "\"" + Convert.ToString(o, inv) + "\"";
            Func<object, string> doc = o => num(Convert.ToString(o, inv).Replace("-", ""));
            string json = "{\"ver\":" + num(ver) + ",\"fecha\":" + txt(fecha) + ",\"cuit\":" + doc(cuit) +
                ",\"ptoVta\":" + num(pto_vta) + ",\"tipoCmp\":" + num(tipo_cmp) + ",\"nroCmp\":" + num(nro_cmp) +
                ",\"importe\":" + num(importe) + ",\"moneda\":" + txt(moneda) + ",\"ctz\":" + num(ctz) +
                ",\"tipoDocRec\":" + num(tipo_doc_rec) + ",\"nroDocRec\":" + doc(nro_doc_rec) +
                ",\"tipoCodAut\":" + txt(tipo_cod_aut) + ",\"codAut\":" + num(cod_aut) + "}";
            string url = Url + Convert.ToBase64String(Encoding.UTF8.GetBytes(json));
            if (archivo == "") CrearArchivo();
            using (var gen = new QRCodeGenerator())
            using (var datos = gen.CreateQrCode(url, QRCodeGenerator.ECCLevel.M))
            using (var imagen = new QRCode(datos).GetGraphic(4))
                imagen.Save(archivo, Extension.ToUpperInvariant() == "PNG" ? ImageFormat.Png : ImageFormat.Jpeg);
            return url;
        }
    }
}
