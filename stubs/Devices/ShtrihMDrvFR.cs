// Stand-in for the Shtrih-M fiscal register driver (COM class "AddIn.DrvFR"), held by Market.exe in
// Main.ShtrihMkkm: a register emulator with the members the program calls (the ShtrihM driver class,
// printDocs, kkmPrinters, Main.EgaisAndMenu). Properties carry the arguments, methods return ResultCode
// (0 = success). Shift, open receipt, cash in the drawer and counters are kept in
// kkm-shtrihm.state.xml; every document goes to kkm-shtrihm.journal.txt (folder: see Journal.cs).
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;

namespace DeviceStubs
{
    /// <summary>
    /// Emulates a fiscal register in software rather than driving a device, unlike the real driver,
    /// which sends each command to the connected register. Every public method runs its step under
    /// one lock through run, which sets ResultCode and saves the shared static state through
    /// Journal only on code 0. Receipts, reports and cash operations become text written through
    /// Journal.Write, not print on the register's tape.
    /// </summary>
    public class DrvFRLine { public string Name; public decimal Price; public decimal Quantity; public decimal Sum; public int Department; public int Tax; }

    public class DrvFRState
    {
        public bool ShiftOpen;
        public int SessionNumber;
        public DateTime ShiftOpenedAt;
        public int DocumentNumber;
        public decimal CashSum;
        public decimal ShiftSales, ShiftReturns, ShiftCashIn, ShiftCashOut;
        public string Cashier = "";
        public int CheckType = -1;      // -1 - no receipt open; 0 sale, 2 return of a sale
        public string Address = "";
        public List<DrvFRLine> Lines = new List<DrvFRLine>();
    }

    [ComVisible(true), ProgId("AddIn.DrvFR")]
    public class DrvFR
    {
        private const string Device = "kkm-shtrihm";
        private static readonly object sync = new object();
        private static DrvFRState state;
        private static DateTime stateStamp;

        private static readonly Dictionary<int, string> errors = new Dictionary<int, string>
        {
            {0, "Ошибок нет"},
            {22, "Смена не открыта"},
            {69, "Cумма всех типов оплаты меньше итога чека"},
            {70, "Не хватает наличности в кассе"},
            {72, "Сумма безналичных оплат больше итога чека"},
            {74, "Открыт чек – операция невозможна"},
            {78, "Смена превысила 24 часа"},
            {115, "Команда не поддерживается в данном режиме"},
            {116, "Смена открыта – операция невозможна"},
        };

        // Arguments and results
        public int ResultCode { get; private set; }
        public string ResultCodeDescription { get { string d; return errors.TryGetValue(ResultCode, out d) ? d : "Ошибка " + ResultCode; } }
        /// <summary>
        /// A fixed string here, while the real driver reports the version actually installed.
        /// </summary>
        public string DriverVersion => "4.15.0.0";
        public int Password { get; set; } = 30;
        public int ModelParamNumber { get; set; }
        public string ModelParamValue { get; private set; } = "";
        public int ECRMode { get; private set; }
        public int SessionNumber { get; private set; }
        public int OpenDocumentNumber { get; private set; }
        public int CheckType { get; set; }
        public double Quantity { get; set; }
        public decimal Price { get; set; }
        public int Department { get; set; }
        public int Tax1 { get; set; }
        public string StringForPrinting { get; set; } = "";
        public decimal Summ1 { get; set; }
        public decimal Summ2 { get; set; }
        public decimal Summ3 { get; set; }
        public decimal Summ4 { get; set; }
        public decimal Change { get; private set; }
        public int RegisterNumber { get; set; }
        public decimal ContentsOfCashRegister { get; private set; }
        public bool CutType { get; set; }
        public int TagNumber { get; set; }
        public int TagType { get; set; }
        public string TagValueStr { get; set; } = "";

        private static DrvFRState S
        {
            get
            {
                if (state == null || Journal.StateStamp(Device) != stateStamp)
                {
                    state = Journal.Load<DrvFRState>(Device);
                    stateStamp = Journal.StateStamp(Device);
                }
                return state;
            }
        }

        private int run(Func<int> body)
        {
            lock (sync)
            {
                ResultCode = body();
                if (ResultCode == 0) { Journal.Save(Device, S); stateStamp = Journal.StateStamp(Device); }
                return ResultCode;
            }
        }

        private bool expired => S.ShiftOpen && DateTime.Now - S.ShiftOpenedAt > TimeSpan.FromHours(24);

        private string header() => "Дата: " + Journal.Now() + "  Смена: " + S.SessionNumber + "  Док: " + S.DocumentNumber + "\r\nКассир: " + S.Cashier;

        private string totals() => "Приход: " + Journal.Money(S.ShiftSales) + "\r\nВозврат прихода: " + Journal.Money(S.ShiftReturns) +
                                   "\r\nВнесено: " + Journal.Money(S.ShiftCashIn) + "\r\nВыплачено: " + Journal.Money(S.ShiftCashOut) + "\r\nНаличных в кассе: " + Journal.Money(S.CashSum);

        private void openShift()
        {
            S.ShiftOpen = true; S.SessionNumber++; S.ShiftOpenedAt = DateTime.Now;
            S.ShiftSales = 0; S.ShiftReturns = 0; S.ShiftCashIn = 0; S.ShiftCashOut = 0;
            S.DocumentNumber++;
            Journal.Write(Device, "==== ОТКРЫТИЕ СМЕНЫ №" + S.SessionNumber + " ====\r\n" + header() + "\r\n");
        }

        // The register opens the shift by itself with the first receipt or cash operation.
        private int shiftForOperation()
        {
            if (expired) return 78;
            if (!S.ShiftOpen) openShift();
            return 0;
        }

        // --- connection ---
        public int Connect() => run(() => 0);
        /// <summary>
        /// Disconnect and ShowProperties, like Connect above, do nothing and always succeed here.
        /// In the real driver the link to the register is opened and closed and can fail, and
        /// ShowProperties opens the driver's settings window.
        /// </summary>
        public int Disconnect() => run(() => 0);
        public int ShowProperties() => run(() => 0);
        public int ReadModelParam() => run(() => { ModelParamValue = ModelParamNumber == 71 ? "1" : "0"; return 0; });

        public int GetECRStatus()
        {
            return run(() =>
            {
                ECRMode = S.CheckType >= 0 ? 8 : !S.ShiftOpen ? 4 : expired ? 3 : 2;
                SessionNumber = S.SessionNumber;
                OpenDocumentNumber = S.DocumentNumber;
                return 0;
            });
        }

        public int FNSendTag()
        {
            return run(() =>
            {
                if (TagNumber == 1021) S.Cashier = TagValueStr;
                else if (TagNumber == 1008) S.Address = TagValueStr;
                return 0;
            });
        }

        // --- shift ---
        public int OpenSession()
        {
            return run(() =>
            {
                if (S.CheckType >= 0) return 74;
                if (S.ShiftOpen) return 116;
                openShift();
                return 0;
            });
        }

        public int PrintReportWithoutCleaning()
        {
            return run(() =>
            {
                if (S.CheckType >= 0) return 74;
                S.DocumentNumber++;
                Journal.Write(Device, "==== X-ОТЧЕТ (без гашения) ====\r\n" + header() + "\r\n" + totals() + "\r\n");
                return 0;
            });
        }

        public int PrintReportWithCleaning()
        {
            return run(() =>
            {
                if (S.CheckType >= 0) return 74;
                if (!S.ShiftOpen) return 22;
                S.DocumentNumber++;
                Journal.Write(Device, "==== Z-ОТЧЕТ, ЗАКРЫТИЕ СМЕНЫ №" + S.SessionNumber + " ====\r\n" + header() + "\r\n" + totals() + "\r\n");
                S.ShiftOpen = false;
                return 0;
            });
        }

        // --- receipts ---
        private int openCheck(int type)
        {
            if (S.CheckType >= 0) return 74;
            int err = shiftForOperation();
            if (err != 0) return err;
            S.CheckType = type;
            S.Lines.Clear();
            return 0;
        }

        public int OpenCheck() => run(() => openCheck(CheckType));

        public int Sale() => run(() => register(0));
        public int ReturnSale() => run(() => register(2));

        // A sale or return line opens a receipt of its type when none is open.
        private int register(int type)
        {
            if (S.CheckType < 0) { int err = openCheck(type); if (err != 0) return err; }
            else if (S.CheckType != type) return 115;
            decimal qty = (decimal)Quantity;
            S.Lines.Add(new DrvFRLine
            {
                Name = StringForPrinting, Price = Price, Quantity = qty, Department = Department, Tax = Tax1,
                Sum = Math.Round(Price * qty, 2, MidpointRounding.AwayFromZero)
            });
            return 0;
        }

        public int CloseCheck()
        {
            return run(() =>
            {
                if (S.CheckType < 0) return 115;
                decimal total = S.Lines.Sum(l => l.Sum);
                decimal paid = Summ1 + Summ2 + Summ3 + Summ4;
                if (paid < total) return 69;
                if (paid - Summ1 > total) return 72;
                bool sale = S.CheckType == 0;
                Change = paid - total;
                // The change comes out of the cash, so the drawer moves by the cash less the change.
                if (!sale && Summ1 - Change > S.CashSum) return 70;
                S.CashSum += sale ? Summ1 - Change : -(Summ1 - Change);
                if (sale) S.ShiftSales += total; else S.ShiftReturns += total;
                S.DocumentNumber++;
                Journal.Write(Device, checkText(sale ? "КАССОВЫЙ ЧЕК. ПРИХОД" : "КАССОВЫЙ ЧЕК. ВОЗВРАТ ПРИХОДА", total, true));
                S.CheckType = -1; S.Address = "";
                return 0;
            });
        }

        public int CancelCheck()
        {
            return run(() =>
            {
                if (S.CheckType < 0) return 0;
                S.DocumentNumber++;
                Journal.Write(Device, checkText("ЧЕК АННУЛИРОВАН", S.Lines.Sum(l => l.Sum), false));
                S.CheckType = -1; S.Address = ""; S.Lines.Clear();
                return 0;
            });
        }

        private string checkText(string title, decimal total, bool closed)
        {
            var sb = new StringBuilder();
            sb.AppendLine("==== " + title + " ====");
            sb.AppendLine(header());
            int n = 0;
            foreach (var l in S.Lines)
            {
                sb.AppendLine((++n) + ". " + l.Name);
                sb.AppendLine("   " + Journal.Qty(l.Quantity) + " x " + Journal.Money(l.Price) + " = " + Journal.Money(l.Sum) + "  налог " + l.Tax + "  отдел " + l.Department);
            }
            sb.AppendLine("ИТОГ: " + Journal.Money(total));
            if (closed)
            {
                if (Summ1 != 0) sb.AppendLine("  НАЛИЧНЫМИ: " + Journal.Money(Summ1));
                if (Summ2 != 0) sb.AppendLine("  ЭЛЕКТРОННЫМИ: " + Journal.Money(Summ2));
                if (Summ3 != 0) sb.AppendLine("  КРЕДИТ: " + Journal.Money(Summ3));
                if (Summ4 != 0) sb.AppendLine("  ИНАЯ ФОРМА ОПЛАТЫ: " + Journal.Money(Summ4));
                sb.AppendLine("СДАЧА: " + Journal.Money(Change));
            }
            if (S.Address.Length > 0) sb.AppendLine("Адрес покупателя (1008): " + S.Address);
            return sb.ToString();
        }

        // --- cash ---
        public int CashIncome() => run(() => cash(true));
        public int CashOutcome() => run(() => cash(false));

        private int cash(bool income)
        {
            if (S.CheckType >= 0) return 74;
            if (!income && Summ1 > S.CashSum) return 70;
            int err = shiftForOperation();
            if (err != 0) return err;
            S.CashSum += income ? Summ1 : -Summ1;
            if (income) S.ShiftCashIn += Summ1; else S.ShiftCashOut += Summ1;
            S.DocumentNumber++;
            Journal.Write(Device, "==== " + (income ? "ВНЕСЕНИЕ" : "ВЫПЛАТА") + " ====\r\n" + header() + "\r\nСумма: " + Journal.Money(Summ1) + "\r\nНаличных в кассе: " + Journal.Money(S.CashSum) + "\r\n");
            return 0;
        }

        /// <summary>Register 241 is the cash in the drawer; the stand-in keeps no other registers.</summary>
        public int GetCashReg() => run(() => { ContentsOfCashRegister = RegisterNumber == 241 ? S.CashSum : 0; return 0; });

        // --- text and paper ---
        public int PrintString() => run(() => { Journal.Write(Device, StringForPrinting); return 0; });
        public int PrintWideString() => run(() => { Journal.Write(Device, "[ШИРОКИЙ] " + StringForPrinting); return 0; });
        /// <summary>
        /// Only a marker line is written, and CutType is ignored, while the real driver cuts the
        /// paper and uses CutType to choose a full or partial cut.
        /// </summary>
        public int CutCheck() => run(() => { Journal.Write(Device, "------------------ отрезка ------------------\r\n"); return 0; });
        /// <summary>
        /// Both succeed at once because nothing is physically printed, while the real driver
        /// resumes an interrupted print and waits for the register to finish printing.
        /// </summary>
        public int ContinuePrint() => run(() => 0);
        public int WaitForPrinting() => run(() => 0);
    }
}
