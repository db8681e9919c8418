// Stand-in for the Zidium.Api monitoring client library: Market.exe imports the namespace
// Zidium.Api.BusinessFlow (frm_waybillCard.PaymentsAndFind.vb) but uses no member of it, so this namespace
// holds one empty marker type only so that the namespace exists.
namespace Zidium.Api.BusinessFlow
{
    public static class BusinessFlowNamespace
    {
    }
}
