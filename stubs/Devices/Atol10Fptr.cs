// Stand-in for the ATOL 10 fiscal register driver (COM class "AddIn.Fptr10", object type IFptr):
// a fiscal register emulator with the members Atol10.vb calls. It keeps the shift, the open receipt
// with its lines and payments, the cash in the drawer and the counters in kkm-atol10.state.xml, and
// writes every document (receipts, cancelled receipts, X and Z reports, cash in and out, printed text)
// to kkm-atol10.journal.txt (folder: see Journal.cs).
// Every method returns 0 or an error code that errorCode() repeats. Input parameters (setParam) are
// dropped after each command, output parameters (getParam*) hold the last query, as in the real driver.
// The constants only need to be distinct; they are not the real driver's numbers.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;

namespace DeviceStubs
{
    public class FptrLine
    {
        public string Name; public decimal Price; public decimal Quantity; public decimal Sum;
        public int Department; public int Tax; public string GoodType; public string PaymentMode; public string Mark;
    }

    public class FptrPayment { public int Type; public decimal Sum; }

    public class FptrState
    {
        public string Settings = "{\"Model\":\"500\",\"Port\":\"emulator\"}";
        public bool ShiftOpen;
        public int ShiftNumber;
        public DateTime ShiftOpenedAt;
        public int ShiftReceipts;
        public decimal ShiftSales, ShiftReturns, ShiftCashIn, ShiftCashOut;
        public int DocumentNumber;
        public decimal CashSum;
        public string Cashier = "";
        public int ReceiptType;           // 0 - no receipt open
        public int ReceiptNumber;         // number in the shift of the last closed receipt
        public string ReceiptCashier = "", ReceiptAddress = "", ReceiptBuyer = "", ReceiptTaxSystem = "";
        public List<FptrLine> Lines = new List<FptrLine>();
        public List<FptrPayment> Payments = new List<FptrPayment>();
        public bool LastDocumentClosed;
    }

    [ComVisible(true), ProgId("AddIn.Fptr10")]
    public class ifptr
    {
        private const string Device = "kkm-atol10";
        private static readonly object sync = new object();
        private static FptrState state;
        private static DateTime stateStamp;

        private bool opened;
        private int lastError;
        private readonly Dictionary<int, object> input = new Dictionary<int, object>();
        private readonly Dictionary<int, object> output = new Dictionary<int, object>();

        // Parameters
        public int LIBFPTR_PARAM_TEXT => 65536;
        public int LIBFPTR_PARAM_TEXT_WRAP => 65537;
        public int LIBFPTR_PARAM_ALIGNMENT => 65538;
        public int LIBFPTR_PARAM_FONT_DOUBLE_WIDTH => 65539;
        public int LIBFPTR_PARAM_FONT_DOUBLE_HEIGHT => 65540;
        public int LIBFPTR_PARAM_REPORT_TYPE => 65541;
        public int LIBFPTR_PARAM_RECEIPT_TYPE => 65542;
        public int LIBFPTR_PARAM_COMMODITY_NAME => 65543;
        public int LIBFPTR_PARAM_PRICE => 65544;
        public int LIBFPTR_PARAM_QUANTITY => 65545;
        public int LIBFPTR_PARAM_DEPARTMENT => 65546;
        public int LIBFPTR_PARAM_TAX_TYPE => 65547;
        public int LIBFPTR_PARAM_PAYMENT_TYPE => 65548;
        public int LIBFPTR_PARAM_PAYMENT_SUM => 65549;
        public int LIBFPTR_PARAM_SUM => 65550;
        public int LIBFPTR_PARAM_DATA_TYPE => 65551;
        public int LIBFPTR_PARAM_SHIFT_STATE => 65552;
        public int LIBFPTR_PARAM_RECEIPT_SUM => 65553;
        public int LIBFPTR_PARAM_DOCUMENT_CLOSED => 65554;
        public int LIBFPTR_PARAM_BARCODE => 65555;
        public int LIBFPTR_PARAM_BARCODE_TYPE => 65556;
        // Barcode types (LIBFPTR_PARAM_BARCODE_TYPE)
        public int LIBFPTR_BT_QR => 11;
        // Receipt types (LIBFPTR_PARAM_RECEIPT_TYPE)
        public int LIBFPTR_RT_CLOSED => 0;
        public int LIBFPTR_RT_SELL => 1;
        public int LIBFPTR_RT_SELL_RETURN => 2;
        // Report types (LIBFPTR_PARAM_REPORT_TYPE)
        public int LIBFPTR_RT_CLOSE_SHIFT => 0;
        public int LIBFPTR_RT_X => 2;
        // Query types (LIBFPTR_PARAM_DATA_TYPE)
        public int LIBFPTR_DT_CASH_SUM => 1;
        public int LIBFPTR_DT_SHIFT_STATE => 2;
        public int LIBFPTR_DT_RECEIPT_STATE => 3;
        // Tax types
        public int LIBFPTR_TAX_VAT10 => 1;
        public int LIBFPTR_TAX_VAT110 => 2;
        public int LIBFPTR_TAX_VAT0 => 3;
        public int LIBFPTR_TAX_NO => 4;
        public int LIBFPTR_TAX_VAT20 => 7;
        public int LIBFPTR_TAX_VAT120 => 8;
        // Payment types
        public int LIBFPTR_PT_CASH => 0;
        public int LIBFPTR_PT_ELECTRONICALLY => 1;
        public int LIBFPTR_PT_PREPAID => 2;
        public int LIBFPTR_PT_CREDIT => 3;
        public int LIBFPTR_PT_6 => 6;

        private const int ShiftClosed = 0, ShiftOpened = 1, ShiftExpired = 2;

        private static readonly Dictionary<int, string> errors = new Dictionary<int, string>
        {
            {0, "Ошибок нет"},
            {1, "Соединение не установлено"},
            {2, "Смена открыта - операция невозможна"},
            {3, "Смена закрыта - операция невозможна"},
            {4, "Смена превысила 24 часа"},
            {5, "Чек уже открыт"},
            {6, "Чек не открыт"},
            {7, "Неверный тип чека или отчета"},
            {8, "Недостаточно наличных в кассе"},
            {9, "Оплаты недостаточно для закрытия чека"},
            {10, "Сумма безналичных оплат превышает сумму чека"},
            {11, "Открыт чек - операция невозможна"},
            {12, "Неверный тип штрих-кода или пустые данные"},
        };

        private static FptrState S
        {
            get
            {
                if (state == null || Journal.StateStamp(Device) != stateStamp)
                {
                    state = Journal.Load<FptrState>(Device);
                    stateStamp = Journal.StateStamp(Device);
                }
                return state;
            }
        }

        private static void Save() { Journal.Save(Device, S); stateStamp = Journal.StateStamp(Device); }

        private int shiftState()
        {
            if (!S.ShiftOpen) return ShiftClosed;
            return DateTime.Now - S.ShiftOpenedAt > TimeSpan.FromHours(24) ? ShiftExpired : ShiftOpened;
        }

        // Runs one command: checks the connection, drops the input parameters afterwards.
        private int command(Func<int> body, bool needsConnection = true)
        {
            lock (sync)
            {
                try
                {
                    lastError = needsConnection && !opened ? 1 : body();
                    if (lastError == 0) Save();
                    return lastError;
                }
                finally { input.Clear(); }
            }
        }

        private object inp(int id) { object v; return input.TryGetValue(id, out v) ? v : null; }
        private string inStr(int id) { var v = inp(id); return v == null ? "" : Convert.ToString(v, CultureInfo.InvariantCulture); }
        private int inInt(int id, int def = 0) { var v = inp(id); return v == null ? def : Convert.ToInt32(v, CultureInfo.InvariantCulture); }
        private decimal inDec(int id) { var v = inp(id); return v == null ? 0 : Convert.ToDecimal(v, CultureInfo.InvariantCulture); }
        private bool inBool(int id) { var v = inp(id); return v != null && Convert.ToBoolean(v, CultureInfo.InvariantCulture); }
        private static string enumAsNumber(object v) { return v is Enum ? Convert.ToInt64(v).ToString() : Convert.ToString(v, CultureInfo.InvariantCulture); }

        // --- connection and settings ---
        public int open() { lock (sync) { opened = true; lastError = 0; return 0; } }
        public int close() { lock (sync) { opened = false; lastError = 0; return 0; } }
        public bool isOpened() { return opened; }
        /// <summary>The settings dialog of the real driver; the stand-in has nothing to set and answers OK.</summary>
        public int showProperties(int parentType, object parent) { lastError = 0; return 0; }
        public string getSettings() { lock (sync) return S.Settings; }
        public int setSettings(string settings) { lock (sync) { S.Settings = settings; Save(); lastError = 0; return 0; } }

        // --- parameters ---
        public int setParam(int paramId, object value) { lock (sync) { input[paramId] = value; lastError = 0; return 0; } }
        public int setParamStrHex(int paramId, string hex) { lock (sync) { input[paramId] = "hex:" + hex; lastError = 0; return 0; } }
        public int getParamInt(int paramId) { object v; return output.TryGetValue(paramId, out v) ? Convert.ToInt32(v) : 0; }
        public double getParamDouble(int paramId) { object v; return output.TryGetValue(paramId, out v) ? Convert.ToDouble(v) : 0; }
        public bool getParamBool(int paramId) { object v; return output.TryGetValue(paramId, out v) && Convert.ToBoolean(v); }
        public int errorCode() { return lastError; }
        public string errorDescription() { string d; return errors.TryGetValue(lastError, out d) ? d : "Ошибка " + lastError; }

        // --- cashier and shift ---
        public int operatorLogin()
        {
            return command(() =>
            {
                S.Cashier = inStr(1021);
                if (inp(1203) != null && inStr(1203).Length > 0) S.Cashier += " (ИНН " + inStr(1203) + ")";
                return 0;
            });
        }

        public int openShift()
        {
            return command(() =>
            {
                if (S.ReceiptType != 0) return 11;
                if (S.ShiftOpen) return 2;
                doOpenShift();
                return 0;
            });
        }

        private void doOpenShift()
        {
            S.ShiftOpen = true;
            S.ShiftNumber++;
            S.ShiftOpenedAt = DateTime.Now;
            S.ShiftReceipts = 0; S.ReceiptNumber = 0;
            S.ShiftSales = 0; S.ShiftReturns = 0; S.ShiftCashIn = 0; S.ShiftCashOut = 0;
            S.DocumentNumber++;
            Journal.Write(Device, "==== ОТКРЫТИЕ СМЕНЫ №" + S.ShiftNumber + " ====\r\n" + header() + "\r\n");
        }

        private string header()
        {
            return "Дата: " + Journal.Now() + "  Смена: " + S.ShiftNumber + "  Док: " + S.DocumentNumber + "\r\nКассир: " + S.Cashier;
        }

        private string totals()
        {
            return "Чеков за смену: " + S.ShiftReceipts + "\r\nПриход: " + Journal.Money(S.ShiftSales) + "\r\nВозврат прихода: " + Journal.Money(S.ShiftReturns) +
                   "\r\nВнесено: " + Journal.Money(S.ShiftCashIn) + "\r\nВыплачено: " + Journal.Money(S.ShiftCashOut) + "\r\nНаличных в кассе: " + Journal.Money(S.CashSum);
        }

        public int report()
        {
            return command(() =>
            {
                int type = inInt(LIBFPTR_PARAM_REPORT_TYPE, -1);
                if (S.ReceiptType != 0) return 11;
                if (type == LIBFPTR_RT_X)
                {
                    S.DocumentNumber++;
                    Journal.Write(Device, "==== X-ОТЧЕТ (без гашения) ====\r\n" + header() + "\r\n" + totals() + "\r\n");
                    return 0;
                }
                if (type == LIBFPTR_RT_CLOSE_SHIFT)
                {
                    if (!S.ShiftOpen) return 3;
                    S.DocumentNumber++;
                    Journal.Write(Device, "==== Z-ОТЧЕТ, ЗАКРЫТИЕ СМЕНЫ №" + S.ShiftNumber + " ====\r\n" + header() + "\r\n" + totals() + "\r\n");
                    S.ShiftOpen = false;
                    return 0;
                }
                return 7;
            });
        }

        // A real register opens the shift by itself with the first receipt or cash operation.
        private int shiftForOperation()
        {
            int ss = shiftState();
            if (ss == ShiftExpired) return 4;
            if (ss == ShiftClosed) doOpenShift();
            return 0;
        }

        // --- receipts ---
        public int openReceipt()
        {
            return command(() =>
            {
                if (S.ReceiptType != 0) return 5;
                int type = inInt(LIBFPTR_PARAM_RECEIPT_TYPE, -1);
                if (type != LIBFPTR_RT_SELL && type != LIBFPTR_RT_SELL_RETURN) return 7;
                int err = shiftForOperation();
                if (err != 0) return err;
                S.ReceiptType = type;
                S.ReceiptCashier = S.Cashier;
                S.ReceiptAddress = inStr(1008);
                S.ReceiptBuyer = inp(1227) == null ? "" : inStr(1227) + " ИНН " + inStr(1228);
                S.ReceiptTaxSystem = inp(1055) == null ? "" : inStr(1055);
                S.Lines.Clear(); S.Payments.Clear();
                S.LastDocumentClosed = false;
                return 0;
            });
        }

        public int registration()
        {
            return command(() =>
            {
                if (S.ReceiptType == 0) return 6;
                decimal price = Math.Round(inDec(LIBFPTR_PARAM_PRICE), 2);
                decimal qty = inDec(LIBFPTR_PARAM_QUANTITY);
                S.Lines.Add(new FptrLine
                {
                    Name = inStr(LIBFPTR_PARAM_COMMODITY_NAME), Price = price, Quantity = qty,
                    Sum = Math.Round(price * qty, 2, MidpointRounding.AwayFromZero),
                    Department = inInt(LIBFPTR_PARAM_DEPARTMENT), Tax = inInt(LIBFPTR_PARAM_TAX_TYPE, LIBFPTR_TAX_NO),
                    GoodType = inp(1212) == null ? "" : enumAsNumber(inp(1212)),
                    PaymentMode = inp(1214) == null ? "" : enumAsNumber(inp(1214)),
                    Mark = inp(1162) == null ? "" : inStr(1162)
                });
                return 0;
            });
        }

        public int payment()
        {
            return command(() =>
            {
                if (S.ReceiptType == 0) return 6;
                S.Payments.Add(new FptrPayment { Type = inInt(LIBFPTR_PARAM_PAYMENT_TYPE, LIBFPTR_PT_CASH), Sum = Math.Round(inDec(LIBFPTR_PARAM_PAYMENT_SUM), 2) });
                return 0;
            });
        }

        public int closeReceipt()
        {
            return command(() =>
            {
                if (S.ReceiptType == 0) return 6;
                decimal total = S.Lines.Sum(l => l.Sum);
                decimal paid = S.Payments.Sum(p => p.Sum);
                decimal cash = S.Payments.Where(p => p.Type == LIBFPTR_PT_CASH).Sum(p => p.Sum);
                if (paid < total) return 9;
                if (paid - cash > total) return 10;
                decimal change = paid - total;
                bool sell = S.ReceiptType == LIBFPTR_RT_SELL;
                // The change comes out of the cash, so the drawer moves by the cash less the change.
                if (!sell && cash - change > S.CashSum) return 8;

                S.CashSum += sell ? cash - change : -(cash - change);
                if (sell) S.ShiftSales += total; else S.ShiftReturns += total;
                S.ShiftReceipts++; S.ReceiptNumber++; S.DocumentNumber++;
                Journal.Write(Device, receiptText(sell ? "КАССОВЫЙ ЧЕК. ПРИХОД" : "КАССОВЫЙ ЧЕК. ВОЗВРАТ ПРИХОДА", total, change));
                S.ReceiptType = 0;
                S.LastDocumentClosed = true;
                return 0;
            });
        }

        private string receiptText(string title, decimal total, decimal? change)
        {
            var sb = new StringBuilder();
            sb.AppendLine("==== " + title + " ====");
            sb.AppendLine(header().Replace("Кассир: " + S.Cashier, "Кассир: " + S.ReceiptCashier) + "  Чек: " + (change.HasValue ? S.ReceiptNumber.ToString() : "-"));
            if (S.ReceiptTaxSystem.Length > 0) sb.AppendLine("СНО (1055): " + S.ReceiptTaxSystem);
            if (S.ReceiptBuyer.Length > 0) sb.AppendLine("Покупатель: " + S.ReceiptBuyer);
            int n = 0;
            foreach (var l in S.Lines)
            {
                sb.AppendLine((++n) + ". " + l.Name);
                sb.AppendLine("   " + Journal.Qty(l.Quantity) + " x " + Journal.Money(l.Price) + " = " + Journal.Money(l.Sum) + "  " + taxName(l.Tax) + "  отдел " + l.Department +
                              (l.GoodType.Length > 0 ? "  1212=" + l.GoodType : "") + (l.PaymentMode.Length > 0 ? "  1214=" + l.PaymentMode : "") + (l.Mark.Length > 0 ? "  1162=" + l.Mark : ""));
            }
            sb.AppendLine("ИТОГ: " + Journal.Money(total));
            foreach (var p in S.Payments) sb.AppendLine("  " + paymentName(p.Type) + ": " + Journal.Money(p.Sum));
            if (change.HasValue) sb.AppendLine("СДАЧА: " + Journal.Money(change.Value));
            if (S.ReceiptAddress.Length > 0) sb.AppendLine("Адрес покупателя (1008): " + S.ReceiptAddress);
            return sb.ToString();
        }

        private string taxName(int tax)
        {
            if (tax == LIBFPTR_TAX_VAT0) return "НДС 0%";
            if (tax == LIBFPTR_TAX_VAT10) return "НДС 10%";
            if (tax == LIBFPTR_TAX_VAT20) return "НДС 20%";
            if (tax == LIBFPTR_TAX_VAT110) return "НДС 10/110";
            if (tax == LIBFPTR_TAX_VAT120) return "НДС 20/120";
            return "без НДС";
        }

        private string paymentName(int type)
        {
            if (type == LIBFPTR_PT_CASH) return "НАЛИЧНЫМИ";
            if (type == LIBFPTR_PT_ELECTRONICALLY) return "ЭЛЕКТРОННЫМИ";
            if (type == LIBFPTR_PT_PREPAID) return "ПРЕДВАРИТЕЛЬНАЯ ОПЛАТА (АВАНС)";
            if (type == LIBFPTR_PT_CREDIT) return "ПОСЛЕДУЮЩАЯ ОПЛАТА (КРЕДИТ)";
            return "ТИП ОПЛАТЫ " + type;
        }

        public int checkDocumentClosed()
        {
            return command(() => { output[LIBFPTR_PARAM_DOCUMENT_CLOSED] = S.LastDocumentClosed && S.ReceiptType == 0; return 0; });
        }

        public int cancelReceipt()
        {
            return command(() =>
            {
                if (S.ReceiptType == 0) return 6;
                S.DocumentNumber++;
                Journal.Write(Device, receiptText("ЧЕК АННУЛИРОВАН", S.Lines.Sum(l => l.Sum), null));
                S.ReceiptType = 0;
                S.Lines.Clear(); S.Payments.Clear();
                return 0;
            });
        }

        // --- cash in and out ---
        public int cashIncome() { return cashOperation(true); }
        public int cashOutcome() { return cashOperation(false); }

        private int cashOperation(bool income)
        {
            return command(() =>
            {
                if (S.ReceiptType != 0) return 11;
                decimal sum = Math.Round(inDec(LIBFPTR_PARAM_SUM), 2);
                if (!income && sum > S.CashSum) return 8;
                int err = shiftForOperation();
                if (err != 0) return err;
                S.CashSum += income ? sum : -sum;
                if (income) S.ShiftCashIn += sum; else S.ShiftCashOut += sum;
                S.DocumentNumber++;
                Journal.Write(Device, "==== " + (income ? "ВНЕСЕНИЕ" : "ВЫПЛАТА") + " ====\r\n" + header() + "\r\nСумма: " + Journal.Money(sum) + "\r\nНаличных в кассе: " + Journal.Money(S.CashSum) + "\r\n");
                return 0;
            });
        }

        // --- queries ---
        public int queryData()
        {
            // Only three query types are answered here; any other gives error 7. The real driver's
            // queryData covers many more data types.
            return command(() =>
            {
                int type = inInt(LIBFPTR_PARAM_DATA_TYPE, -1);
                if (type == LIBFPTR_DT_CASH_SUM) output[LIBFPTR_PARAM_SUM] = (double)S.CashSum;
                else if (type == LIBFPTR_DT_SHIFT_STATE) output[LIBFPTR_PARAM_SHIFT_STATE] = shiftState();
                else if (type == LIBFPTR_DT_RECEIPT_STATE)
                {
                    output[LIBFPTR_PARAM_RECEIPT_TYPE] = S.ReceiptType;
                    output[LIBFPTR_PARAM_RECEIPT_SUM] = (double)S.Lines.Sum(l => l.Sum);
                }
                else return 7;
                return 0;
            });
        }

        // --- text and paper ---
        public int printText()
        {
            // The real driver prints on the tape and can wrap text. This stub ignores the wrap and
            // double-height parameters and only pads the text for alignment before writing it to
            // the journal.
            return command(() =>
            {
                const int width = 42;
                string text = inStr(LIBFPTR_PARAM_TEXT);
                int w = inBool(LIBFPTR_PARAM_FONT_DOUBLE_WIDTH) ? width / 2 : width;
                int align = inInt(LIBFPTR_PARAM_ALIGNMENT);
                if (align == 1) text = text.PadLeft((w + text.Length) / 2);
                else if (align == 2) text = text.PadLeft(w);
                Journal.Write(Device, text);
                return 0;
            });
        }

        // A QR code on the tape: the journal keeps the text it encodes.
        public int printBarcode()
        {
            return command(() =>
            {
                // The real driver also prints linear and other two-dimensional barcode types. This
                // stub rejects every type but QR with error 12.
                if (inInt(LIBFPTR_PARAM_BARCODE_TYPE, -1) != LIBFPTR_BT_QR || inStr(LIBFPTR_PARAM_BARCODE).Length == 0) return 12;
                Journal.Write(Device, "[QR-код: " + inStr(LIBFPTR_PARAM_BARCODE) + "]");
                return 0;
            });
        }

        public int cut()
        {
            // The real driver cuts the receipt tape; this stub only writes a separator line into
            // the journal.
            return command(() => { Journal.Write(Device, "------------------ отрезка ------------------\r\n"); return 0; });
        }
    }
}
