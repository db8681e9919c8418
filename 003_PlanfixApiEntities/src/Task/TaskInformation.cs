/*
 * Enumerates task status, target and importance values; in and out carry @ because they are C#
 * keywords.
 */
using System.Xml.Serialization;
using Planfix.Api.Entities.Projects;

namespace Planfix.Api.Entities.Task
{
    public enum Status
    {
        DRAFT, ACTIVE, ACCEPTED, COMPLETED, DELAYED, REJECTED, DONE, CANCELED
    }

    public enum target
    {
        all, @in, @out, template, periodic
    }

    public enum Importance
    {
        AVERAGE, HIGH
    }
}
