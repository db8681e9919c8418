// Stand-ins for the scale drivers Market.exe creates in scales.vb:
//  - "AddIn.DrvLP": the Shtrih-M label-printing scale driver (held in Main.devices.shtrihMlabelScale):
//    Connect, disconnect, ShowProperties, and the PLU upload (PLUNumber, Price, NameFirst, ItemCode,
//    SetPLUData, ResultCodeDescription). The uploaded PLUs are kept in labelscale-shtrihm.state.xml and
//    each upload is written to labelscale-shtrihm.journal.txt;
//  - "AddIn.Scale45": the ATOL scale driver (held in Main.atolScale): DeviceEnabled, ShowProperties and
//    the weighing (GetWeight, then Weight in kg and ResultDescription), as count.getWeight reads it.
//    What lies on the scale is the file scale.weight in the journal folder (e.g.
//    $DEVICES_JOURNAL_DIR/scale.weight): one number in kg ("1.235" or "1,235"). No file: the
//    platform is empty (0 kg). Each weighing is written to scale-atol.journal.txt.
// Folder: see Journal.cs.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;

namespace DeviceStubs
{
    public class LabelScalePlu { public int PLUNumber; public int ItemCode; public decimal Price; public string Name; }
    public class LabelScaleState { public List<LabelScalePlu> Plu = new List<LabelScalePlu>(); }

    [ComVisible(true), ProgId("AddIn.DrvLP")]
    public class DrvLP
    {
        private const string Device = "labelscale-shtrihm";
        private bool connected;
        private int resultCode;

        public int PLUNumber { get; set; }
        public decimal Price { get; set; }
        public string NameFirst { get; set; } = "";
        public int ItemCode { get; set; }
        public int ResultCode => resultCode;
        public string ResultCodeDescription => resultCode == 0 ? "Ошибок нет" : "Нет связи с весами";

        public int Connect() { connected = true; return resultCode = 0; }
        public int disconnect() { connected = false; return resultCode = 0; }
        public int ShowProperties() { return resultCode = 0; }

        /// <summary>Writes one PLU into the scale's memory (replacing one of the same number).</summary>
        public int SetPLUData()
        {
            if (!connected) return resultCode = -1;
            var st = Journal.Load<LabelScaleState>(Device);
            st.Plu.RemoveAll(p => p.PLUNumber == PLUNumber);
            st.Plu.Add(new LabelScalePlu { PLUNumber = PLUNumber, ItemCode = ItemCode, Price = Price, Name = NameFirst });
            Journal.Save(Device, st);
            Journal.Write(Device, "[" + Journal.Now() + "] PLU " + PLUNumber + "  код " + ItemCode + "  " + NameFirst + "  цена " + Journal.Money(Price));
            return resultCode = 0;
        }
    }

    [ComVisible(true), ProgId("AddIn.Scale45")]
    public class Scale45
    {
        private const string Device = "scale-atol";
        private int resultCode;

        public bool DeviceEnabled { get; set; }
        public int ShowProperties() { return 0; }

        /// <summary>The weight of the last successful GetWeight, kg.</summary>
        public double Weight { get; private set; }
        public string ResultDescription
        {
            get
            {
                switch (resultCode)
                {
                    case 0: return "Ошибок нет";
                    case -1: return "Весы не включены";
                    default: return "Неверные данные от весов";
                }
            }
        }

        private static string WeightFile => System.IO.Path.Combine(Journal.Folder, "scale.weight");

        /// <summary>Reads what lies on the scale (see the top of this file); 0 = success.</summary>
        public int GetWeight()
        {
            if (!DeviceEnabled) return resultCode = -1;
            string text = System.IO.File.Exists(WeightFile) ? System.IO.File.ReadAllText(WeightFile).Trim().Replace(',', '.') : "0";
            double w;
            if (!double.TryParse(text, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, out w) || w < 0)
                return resultCode = -2;
            Weight = w;
            Journal.Write(Device, "[" + Journal.Now() + "] вес " + Journal.Qty((decimal)w) + " кг");
            return resultCode = 0;
        }
    }
}
