// Stand-in for the MG-T808 fiscal register driver (COM class "MGT808TL.FiscalPrinter", held by
// Market.exe in Main.mgtKkm): a register emulator with the members kkmPrinters and printDocs call.
// Sums are in hundredths and quantities in thousandths, as the program sends them. A receipt opens with
// its first article and closes when the payments cover it. Errors are thrown as exceptions whose text is
// what kkmPrinters.mgtKkkm.showError matches; ErrorDescription() repeats the last one.
// PrintXReport, PrintZReport, PrintArticleReport and CashOut are the names kkmPrinters.mgt.vb uses for
// the reports and the cash withdrawal (the program's own calls for them are not in the tree).
// State: kkm-mgt.state.xml, journal: kkm-mgt.journal.txt (folder: see Journal.cs).
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;

namespace DeviceStubs
{
    public class MgtLine { public string Text; public decimal Sum; }
    public class MgtArticle { public int Id; public string Name; }

    public class MgtState
    {
        public bool ShiftOpen;
        public int ShiftNumber;
        public DateTime ShiftOpenedAt;
        public int DocumentNumber;
        public decimal CashSum;
        public decimal ShiftSales, ShiftReturns, ShiftCashOut;
        public List<MgtArticle> Articles = new List<MgtArticle>();   // cleared by the Z report
        public string Cashier = "";
        public int ReceiptType = -1;    // -1 none, 0 sale, 1 refund
        public decimal Total, Paid, CashPaid;
        public bool Service;
        public List<MgtLine> Lines = new List<MgtLine>();
        public List<string> Payments = new List<string>();
    }

    [ComVisible(true), ProgId("MGT808TL.FiscalPrinter")]
    public class FiscalPrinter
    {
        private const string Device = "kkm-mgt";
        private static readonly object sync = new object();
        /// <summary>
        /// Unlike a real register, which keeps its shift, counters, articles and open receipt in
        /// its own memory, this stub keeps them in kkm-mgt.state.xml. All instances share them
        /// through this static field. S reloads the file whenever its write time differs from
        /// stateStamp. When a command throws, run sets state to null, so the next call rereads the
        /// last saved file and the partial change is gone.
        /// </summary>
        private static MgtState state;
        private static DateTime stateStamp;
        private string lastError = "";
        private int lastErrorNumber;

        private static MgtState S
        {
            get
            {
                if (state == null || Journal.StateStamp(Device) != stateStamp)
                {
                    state = Journal.Load<MgtState>(Device);
                    stateStamp = Journal.StateStamp(Device);
                }
                return state;
            }
        }

        private void run(Action body)
        {
            lock (sync)
            {
                lastError = ""; lastErrorNumber = 0;
                try { body(); }
                catch { state = null; throw; }     // a refused command leaves the register as it was
                Journal.Save(Device, S);
                stateStamp = Journal.StateStamp(Device);
            }
        }

        private T run<T>(Func<T> body) { T r = default(T); run(() => { r = body(); }); return r; }

        private void fail(int number, string text)
        {
            lastErrorNumber = number; lastError = text;
            throw new COMException(text, unchecked((int)0x80040000) + number);
        }

        private static decimal d(object v) => Convert.ToDecimal(v);

        public string version => "MG-T808 emulator 1.0";
        public string ErrorDescription() => lastError;
        public int ErrorNumber() => lastErrorNumber;
        public int EcrErrorNumber() => lastErrorNumber;

        private string header() => "Дата: " + Journal.Now() + "  Смена: " + S.ShiftNumber + "  Док: " + S.DocumentNumber + "\r\nКассир: " + S.Cashier;

        private void shiftForOperation()
        {
            if (S.ShiftOpen && DateTime.Now - S.ShiftOpenedAt > TimeSpan.FromHours(24)) fail(4, "Превышение продолжительности смены");
            if (S.ShiftOpen) return;
            S.ShiftOpen = true; S.ShiftNumber++; S.ShiftOpenedAt = DateTime.Now;
            S.ShiftSales = 0; S.ShiftReturns = 0; S.ShiftCashOut = 0;
        }

        private void noReceipt() { if (S.ReceiptType >= 0) fail(2, "Команда не существует или запрещена в данном режиме"); }

        public decimal GetSafeSum() => run(() => S.CashSum * 100);
        public void login(object a, object b, string name) => run(() => { S.Cashier = name; });
        public void logout(object a, object b) => run(() => { });

        public void CancelCheck()
        {
            run(() =>
            {
                if (S.ReceiptType < 0) return;
                S.DocumentNumber++;
                Journal.Write(Device, receiptText("ЧЕК АННУЛИРОВАН"));
                S.ReceiptType = -1; S.Lines.Clear(); S.Payments.Clear();
            });
        }

        public void SaleArticle(object id, object qty, object price, object tax, string name, object x) => article(0, id, qty, price, tax, name);
        public void RefundArticle(object id, object qty, object price, object tax, string name, object x) => article(1, id, qty, price, tax, name);

        private void article(int type, object id, object qty, object price, object tax, string name)
        {
            run(() =>
            {
                if (S.ReceiptType >= 0 && S.ReceiptType != type) fail(2, "Команда не существует или запрещена в данном режиме");
                int articleId = Convert.ToInt32(id);
                var known = S.Articles.FirstOrDefault(a => a.Id == articleId);
                if (known != null && known.Name != name) fail(3, "Ошибка в описании артикула");
                if (known == null) S.Articles.Add(new MgtArticle { Id = articleId, Name = name });
                if (S.ReceiptType < 0)
                {
                    shiftForOperation();
                    S.ReceiptType = type; S.Total = 0; S.Paid = 0; S.CashPaid = 0; S.Service = false;
                    S.Lines.Clear(); S.Payments.Clear();
                }
                decimal q = d(qty) / 1000, p = d(price) / 100;
                decimal sum = Math.Round(q * p, 2, MidpointRounding.AwayFromZero);
                S.Total += sum;
                S.Lines.Add(new MgtLine { Text = name + "\r\n   " + Journal.Qty(q) + " x " + Journal.Money(p) + " = " + Journal.Money(sum) + "  налог " + tax + "  артикул " + articleId, Sum = sum });
            });
        }

        public void givediscount(object sum, object kind, object x) => givediscount(sum, kind, x, "");

        /// <summary>kind 0 - discount on the last article, 1 - on the receipt.</summary>
        public void givediscount(object sum, object kind, object x, string text)
        {
            run(() =>
            {
                if (S.ReceiptType < 0) fail(2, "Команда не существует или запрещена в данном режиме");
                decimal v = d(sum) / 100;
                S.Total -= v;
                S.Lines.Add(new MgtLine { Text = "   СКИДКА" + (Convert.ToInt32(kind) == 0 ? " НА ПОЗИЦИЮ" : " НА ЧЕК") + (string.IsNullOrEmpty(text) ? "" : " (" + text + ")") + ": -" + Journal.Money(v), Sum = -v });
            });
        }

        /// <summary>What is left to pay, in hundredths.</summary>
        public decimal totalsum => S.ReceiptType < 0 ? 0 : Math.Max(0, S.Total - S.Paid) * 100;

        /// <summary>method: 0 cash, 1 card, 2 non-cash, 3 credit, 4 prepayment; 64 added marks a service receipt.</summary>
        public void paycheck(object method, object sum)
        {
            run(() =>
            {
                if (S.ReceiptType < 0) fail(2, "Команда не существует или запрещена в данном режиме");
                int m = Convert.ToInt32(method);
                if (m >= 64) { S.Service = true; m -= 64; }
                decimal v = d(sum) / 100;
                S.Paid += v;
                if (m == 0) S.CashPaid += v;
                S.Payments.Add((m == 0 ? "НАЛИЧНЫМИ" : m == 1 ? "КАРТОЙ" : m == 2 ? "БЕЗНАЛИЧНЫМИ" : m == 3 ? "КРЕДИТ" : "ТИП ОПЛАТЫ " + m) + ": " + Journal.Money(v));
                if (S.Paid >= S.Total) closeReceipt();
            });
        }

        private void closeReceipt()
        {
            bool sale = S.ReceiptType == 0;
            decimal change = S.Paid - S.Total;
            decimal cashMove = S.CashPaid - Math.Min(change, S.CashPaid);   // the change comes out of the cash
            if (!sale && cashMove > S.CashSum) fail(5, "Недостаточно наличных в кассе");
            S.CashSum += sale ? cashMove : -cashMove;
            if (sale) S.ShiftSales += S.Total; else S.ShiftReturns += S.Total;
            S.DocumentNumber++;
            Journal.Write(Device, receiptText((sale ? "КАССОВЫЙ ЧЕК. ПРИХОД" : "КАССОВЫЙ ЧЕК. ВОЗВРАТ ПРИХОДА") + (S.Service ? " (СЕРВИСНЫЙ)" : "")) + "СДАЧА: " + Journal.Money(change) + "\r\n");
            S.ReceiptType = -1;
        }

        private string receiptText(string title)
        {
            var sb = new StringBuilder();
            sb.AppendLine("==== " + title + " ====");
            sb.AppendLine(header());
            int n = 0;
            foreach (var l in S.Lines) sb.AppendLine(l.Sum >= 0 ? (++n) + ". " + l.Text : l.Text);
            sb.AppendLine("ИТОГ: " + Journal.Money(S.Total));
            foreach (var p in S.Payments) sb.AppendLine("  " + p);
            return sb.ToString();
        }

        public void PrintComment(string text) => run(() => Journal.Write(Device, text.Length == 0 ? "------------------ конец документа ------------------\r\n" : text));

        private string totals() => "Приход: " + Journal.Money(S.ShiftSales) + "\r\nВозврат прихода: " + Journal.Money(S.ShiftReturns) +
                                   "\r\nВыплачено: " + Journal.Money(S.ShiftCashOut) + "\r\nНаличных в кассе: " + Journal.Money(S.CashSum);

        public void PrintXReport()
        {
            run(() =>
            {
                noReceipt();
                S.DocumentNumber++;
                Journal.Write(Device, "==== X-ОТЧЕТ ====\r\n" + header() + "\r\n" + totals() + "\r\n");
            });
        }

        public void PrintZReport()
        {
            run(() =>
            {
                noReceipt();
                S.DocumentNumber++;
                Journal.Write(Device, "==== Z-ОТЧЕТ, ЗАКРЫТИЕ СМЕНЫ №" + S.ShiftNumber + " ====\r\n" + header() + "\r\n" + totals() + "\r\n");
                S.ShiftOpen = false;
                S.Articles.Clear();
            });
        }

        public void PrintArticleReport()
        {
            run(() =>
            {
                noReceipt();
                S.DocumentNumber++;
                Journal.Write(Device, "==== ОТЧЕТ ПО АРТИКУЛАМ ====\r\n" + header() + "\r\n" + string.Join("\r\n", S.Articles.Select(a => a.Id + "  " + a.Name)) + "\r\n");
            });
        }

        /// <summary>Cash withdrawal, sum in hundredths.</summary>
        public void CashOut(object sum)
        {
            run(() =>
            {
                noReceipt();
                decimal v = d(sum) / 100;
                if (v > S.CashSum) fail(5, "Недостаточно наличных в кассе");
                shiftForOperation();
                S.CashSum -= v; S.ShiftCashOut += v;
                S.DocumentNumber++;
                Journal.Write(Device, "==== ВЫПЛАТА ====\r\n" + header() + "\r\nСумма: " + Journal.Money(v) + "\r\nНаличных в кассе: " + Journal.Money(S.CashSum) + "\r\n");
            });
        }
    }
}
