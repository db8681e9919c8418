namespace Planfix.Api;

public class Answer
{
    public enum ResultTypes
    {
        Ok,
        Error
    }

    public ResultTypes Result { get; set; }

    // возвращает текст ошибки, если был вызов API
    public string Message { get; set; }

    // возвращает код ошибки, если был вызов API
    public ErrorCodes ErrorCode { get; set; }

    public enum ErrorCodes
    {
        NoError = 0,
        WrongApiKey = 1,
        NonUniqueEmail = 800
    }

    public Answer()
    {
    }

    /// <summary>
    /// A null response becomes Error with code 0 and an empty message, since null status is not
    /// equal to ok.
    /// </summary>
    public Answer(IResponse response)
    {
        Result = response?.status == statuses.ok ? ResultTypes.Ok : ResultTypes.Error;
        // Codes outside the listed members are still cast and kept as plain numbers.
        ErrorCode = (ErrorCodes)(response?.code ?? 0);
        Message = response?.message ?? string.Empty;
    }
}
