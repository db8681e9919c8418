// Stand-in for the Zidium.Api monitoring client library: the event importance that
// Market.exe passes to ZidiumHelper.sendEvent. Nothing is sent anywhere; the program's
// ZidiumHelper only logs the events.
namespace Zidium.Api
{
    public enum EventImportance
    {
        Unknown = 0,
        Warning = 1,
        Alarm = 2
    }
}
