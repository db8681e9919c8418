// Stand-in for the IKC / ICS EP-02 fiscal register driver (COM class "ICSFP.ICS_EP_02", held by
// Market.exe in Main.ikcKkm): a register emulator with the members kkmPrinters and printDocs call.
// Sums are in hundredths, quantities scaled by 10^digits as the program sends them. A receipt opens with
// its first line and closes when the payments cover it. Methods return True, or False with the reason
// in GetTextErrorMessage. FPOutMoney is the name kkmPrinters.mgt.vb uses for the cash withdrawal.
// State: kkm-ics.state.xml, journal: kkm-ics.journal.txt (folder: see Journal.cs).
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Text;

namespace DeviceStubs
{
    public class IcsState
    {
        public bool ShiftOpen;
        public int ShiftNumber;
        public DateTime ShiftOpenedAt;
        public int DocumentNumber;
        public decimal CashSum;
        public decimal ShiftSales, ShiftReturns, ShiftCashOut;
        public string Cashier = "";
        public int ReceiptType = -1;     // -1 none, 0 sale, 1 return
        public decimal Total, Paid, CashPaid;
        public List<string> Lines = new List<string>();
    }

    [ComVisible(true), ProgId("ICSFP.ICS_EP_02")]
    public class ICS_EP_02
    {
        private const string Device = "kkm-ics";
        private static readonly object sync = new object();
        /// <summary>
        /// Unlike a real register, which keeps its shift, counters and open receipt in its own
        /// memory, this stub keeps them in kkm-ics.state.xml. All instances share them through this
        /// static field. S reloads the file whenever its write time differs from stateStamp, so an
        /// outside edit takes effect on the next call. Setting state to null after a refused
        /// command throws away any half-made change the same way.
        /// </summary>
        private static IcsState state;
        private static DateTime stateStamp;
        private string error = "";

        private static IcsState S
        {
            get
            {
                if (state == null || Journal.StateStamp(Device) != stateStamp)
                {
                    state = Journal.Load<IcsState>(Device);
                    stateStamp = Journal.StateStamp(Device);
                }
                return state;
            }
        }

        // body returns an error text, or null when the command succeeded.
        private bool run(Func<string> body)
        {
            lock (sync)
            {
                error = body() ?? "";
                if (error.Length > 0) { state = null; return false; }
                Journal.Save(Device, S);
                stateStamp = Journal.StateStamp(Device);
                return true;
            }
        }

        private static decimal d(object v) => Convert.ToDecimal(v);
        public string GetTextErrorMessage() => error.Length == 0 ? "Ошибок нет" : error;
        private string header() => "Дата: " + Journal.Now() + "  Смена: " + S.ShiftNumber + "  Док: " + S.DocumentNumber + "\r\nКассир: " + S.Cashier;

        private string shiftForOperation()
        {
            if (S.ShiftOpen && DateTime.Now - S.ShiftOpenedAt > TimeSpan.FromHours(24)) return "Превышение 24 часов смены, необходим Z-отчет";
            if (!S.ShiftOpen) { S.ShiftOpen = true; S.ShiftNumber++; S.ShiftOpenedAt = DateTime.Now; S.ShiftSales = 0; S.ShiftReturns = 0; S.ShiftCashOut = 0; }
            return null;
        }

        public bool FPInit(object port, object speed, object a, object b) => run(() => null);
        public bool FPSetCashier(object n, string name, object a, object b) => run(() => { S.Cashier = name; return null; });
        public decimal GetMoneyInBox() { lock (sync) return S.CashSum * 100; }

        public bool FPSaleEx(object qty, object digits, object flag, object price, object tax, object x, string name, object id) => line(0, qty, digits, price, tax, name, id);
        public bool FPPayMoneyEx(object qty, object digits, object flag, object price, object tax, object x, string name, object id) => line(1, qty, digits, price, tax, name, id);

        private bool line(int type, object qty, object digits, object price, object tax, string name, object id)
        {
            return run(() =>
            {
                if (S.ReceiptType >= 0 && S.ReceiptType != type) return "Неверный тип операции для открытого чека";
                if (S.ReceiptType < 0)
                {
                    string err = shiftForOperation();
                    if (err != null) return err;
                    S.ReceiptType = type; S.Total = 0; S.Paid = 0; S.CashPaid = 0; S.Lines.Clear();
                }
                decimal q = d(qty) / (decimal)Math.Pow(10, Convert.ToInt32(digits)), p = d(price) / 100;
                decimal sum = Math.Round(q * p, 2, MidpointRounding.AwayFromZero);
                S.Total += sum;
                S.Lines.Add((S.Lines.Count + 1) + ". " + name + "\r\n   " + Journal.Qty(q) + " x " + Journal.Money(p) + " = " + Journal.Money(sum) + "  налог " + tax + "  код " + id);
                return null;
            });
        }

        /// <summary>kind 0 - discount on the last line, 4 - on the receipt.</summary>
        public bool FPDiscount(object kind, object sum, string text)
        {
            return run(() =>
            {
                if (S.ReceiptType < 0) return "Чек не открыт";
                decimal v = d(sum) / 100;
                S.Total -= v;
                S.Lines.Add("   СКИДКА" + (string.IsNullOrEmpty(text) ? "" : " (" + text + ")") + ": -" + Journal.Money(v));
                return null;
            });
        }

        /// <summary>kind: 3 cash, 0 card, 2 non-cash, 1 credit.</summary>
        public bool FPPayment(object kind, object sum, object a, object b)
        {
            return run(() =>
            {
                if (S.ReceiptType < 0) return "Чек не открыт";
                int k = Convert.ToInt32(kind);
                decimal v = d(sum) / 100;
                S.Paid += v;
                if (k == 3) S.CashPaid += v;
                S.Lines.Add("  " + (k == 3 ? "НАЛИЧНЫЕ" : k == 0 ? "КАРТА" : k == 2 ? "БЕЗНАЛИЧНЫЕ" : "КРЕДИТ") + ": " + Journal.Money(v));
                if (S.Paid < S.Total) return null;
                bool sale = S.ReceiptType == 0;
                decimal change = S.Paid - S.Total;
                decimal cashMove = S.CashPaid - Math.Min(change, S.CashPaid);   // the change comes out of the cash
                if (!sale && cashMove > S.CashSum) return "Недостаточно наличных в кассе";
                S.CashSum += sale ? cashMove : -cashMove;
                if (sale) S.ShiftSales += S.Total; else S.ShiftReturns += S.Total;
                S.DocumentNumber++;
                Journal.Write(Device, "==== " + (sale ? "ФИСКАЛЬНЫЙ ЧЕК. ПРОДАЖА" : "ФИСКАЛЬНЫЙ ЧЕК. ВОЗВРАТ") + " ====\r\n" + header() + "\r\n" +
                                      string.Join("\r\n", S.Lines) + "\r\nСУММА: " + Journal.Money(S.Total) + "\r\nСДАЧА: " + Journal.Money(change) + "\r\n");
                S.ReceiptType = -1;
                return null;
            });
        }

        private string totals() => "Продажи: " + Journal.Money(S.ShiftSales) + "\r\nВозвраты: " + Journal.Money(S.ShiftReturns) +
                                   "\r\nВыдано: " + Journal.Money(S.ShiftCashOut) + "\r\nНаличных в кассе: " + Journal.Money(S.CashSum);

        public bool FPDayReport(object x)
        {
            return run(() =>
            {
                if (S.ReceiptType >= 0) return "Открыт чек";
                S.DocumentNumber++;
                Journal.Write(Device, "==== X-ОТЧЕТ ====\r\n" + header() + "\r\n" + totals() + "\r\n");
                return null;
            });
        }

        public bool FPDayClrReport(object x)
        {
            return run(() =>
            {
                if (S.ReceiptType >= 0) return "Открыт чек";
                S.DocumentNumber++;
                Journal.Write(Device, "==== Z-ОТЧЕТ, СМЕНА №" + S.ShiftNumber + " ====\r\n" + header() + "\r\n" + totals() + "\r\n");
                S.ShiftOpen = false;
                return null;
            });
        }

        /// <summary>Cash withdrawal, sum in hundredths.</summary>
        public bool FPOutMoney(object sum)
        {
            return run(() =>
            {
                if (S.ReceiptType >= 0) return "Открыт чек";
                decimal v = d(sum) / 100;
                if (v > S.CashSum) return "Недостаточно наличных в кассе";
                string err = shiftForOperation();
                if (err != null) return err;
                S.CashSum -= v; S.ShiftCashOut += v;
                S.DocumentNumber++;
                Journal.Write(Device, "==== СЛУЖЕБНАЯ ВЫДАЧА ====\r\n" + header() + "\r\nСумма: " + Journal.Money(v) + "\r\nНаличных в кассе: " + Journal.Money(S.CashSum) + "\r\n");
                return null;
            });
        }
    }
}
