/*
 * Holds one process-wide Config that request code reads for the account name, the endpoint URL and
 * the credentials. Until it is replaced, every value is an empty string.
 */
namespace Planfix.Api;

public static class ConfigManager
{
    /// <summary>
    /// A public, replaceable field. Request classes copy AccountName from it when they are
    /// constructed, and DoRequest later overwrites that copy with the value current at send time.
    /// </summary>
    public static Config Config = new();
}

/// <summary>
/// All values are get-only, so changing any setting means assigning a new Config to
/// ConfigManager.Config.
/// </summary>
public class Config
{
    internal string AccountName { get; } = string.Empty;
    internal string ApiUrl { get; } = string.Empty;
    internal string ApiKey { get; } = string.Empty;
    internal string Token { get; } = string.Empty;

    public Config()
    {
    }

    public Config(string accountName, string apiUrl, string apiKey, string token)
    {
        AccountName = accountName;
        ApiUrl = apiUrl;
        ApiKey = apiKey;
        Token = token;
    }
}
