/*
 * Enumerates project status values and the target filter values all, inTarget and outTarget.
 */
using System.Xml.Serialization;
using Planfix.Api.Entities.Contacts;

namespace Planfix.Api.Entities.Projects
{
    public enum Status
    {
        Draft, Completed, Active
    }

    public enum target
    {
        all, inTarget, outTarget
    }
}
