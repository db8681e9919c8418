namespace Tellavel.Core.Entities.Egais
{
    /// <summary>
    /// Stored as an int in EGAIS_DOCS.TYPE, so members must not be reordered or renumbered.
    /// </summary>
    public enum TypeEgaisTTN
    {
        None, // 0
        Waybill, // 1 - Накладная
        Act, // 2 - Акт списания или Акт постановки на баланс
        Tiket, // 3 - Билет
        WriteOffAct, // 4 - Акт списания
        Form2 // 5 - Форма 2
    }

    /// <summary>
    /// Persisted numerically in STATUS. New is 0, so it is also the default.
    /// </summary>
    public enum StatusEgaisTTN
    {
        New,
        Cancel,
        Accept,
        SendedAct,
        All
    }

    public enum DirectionEgaisTTN
    {
        In,
        Out
    }
}
