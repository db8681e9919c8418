/*
 * Defines the task shapes exchanged with the API. TaskAbstract holds the fields of a task element,
 * and Task adds a template reference object; Task is what get and getList replies deserialize
 * into. TaskAdd repeats the same fields as a standalone class, with template as a plain integer
 * and Entities.CustomData, and is the payload for task.add and task.update. The CustomData, Field
 * and CustomValue declared in this namespace model custom values with a nested field descriptor, a
 * value and a text.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace Planfix.Api.Entities.Task
{
    /// <summary>
    /// Abstract, so only Task is created when task elements are read.
    /// </summary>
    [XmlRoot(ElementName = "task")]
    public abstract class TaskAbstract
    {
        [XmlElement(ElementName = "beginDateTime")]
        public string BeginDateTime { get; set; }

        [XmlElement(ElementName = "checkResult")]
        public string CheckResult { get; set; }

        /// <summary>
        /// ClientPf, Owner, Parent and Project resolve to the integer-id types in
        /// Planfix.Api.Entities, not to the Projects variants.
        /// </summary>
        [XmlElement(ElementName = "client")] public ClientPf Client { get; set; }

        /// <summary>
        /// Resolves to the CustomData declared below in this namespace, whose values carry a field,
        /// a value and a text. TaskAdd instead uses Entities.CustomData, which has an id and a
        /// value.
        /// </summary>
        [XmlElement(ElementName = "customData")]
        public CustomData CustomData { get; set; }

        [XmlElement(ElementName = "description")]
        public string Description { get; set; }

        [XmlElement(ElementName = "duration")] public string Duration { get; set; }

        [XmlElement(ElementName = "durationUnit")]
        public string DurationUnit { get; set; }

        /// <summary>
        /// EndDateIsSet, Id and Status are ints, so they always serialize, as 0 when unset.
        /// </summary>
        [XmlElement(ElementName = "endDateIsSet")]
        public int EndDateIsSet { get; set; }

        [XmlElement(ElementName = "endTime")] public string EndTime { get; set; }

        /// <summary>
        /// General is a string here. GetByGeneral takes an int and converts it, so 42 is sent as
        /// the text 42.
        /// </summary>
        [XmlElement(ElementName = "general")] public string General { get; set; }

        [XmlElement(ElementName = "id")] public int Id { get; set; }

        [XmlElement(ElementName = "importance")]
        public Importance Importance { get; set; }

        [XmlElement(ElementName = "isCloseToDeadline")]
        public string IsCloseToDeadline { get; set; }

        [XmlElement(ElementName = "isNotAcceptedInTime")]
        public string IsNotAcceptedInTime { get; set; }

        [XmlElement(ElementName = "isOverdued")]
        public string IsOverdued { get; set; }

        [XmlElement(ElementName = "owner")] public Owner Owner { get; set; }

        [XmlElement(ElementName = "parent")] public Parent Parent { get; set; }

        [XmlElement(ElementName = "project")] public Project Project { get; set; }

        [XmlElement(ElementName = "starred")] public string Starred { get; set; }

        [XmlElement(ElementName = "status")] public int Status { get; set; }

        [XmlElement(ElementName = "statusSet")]
        public string StatusSet { get; set; }

        [XmlElement(ElementName = "title")] public string Title { get; set; }

        [XmlElement(ElementName = "workers")] public Workers Workers { get; set; }

        /// <summary>
        /// Starts as an empty string, so an empty endDate element is written even when no date is
        /// set. The string fields left null are omitted instead.
        /// </summary>
        [XmlElement(ElementName = "endDate")] public string EndDate { get; set; } = string.Empty;
    }

    /// <summary>
    /// Template is an object holding an integer id, read from a nested template element in replies.
    /// </summary>
    public class Task : TaskAbstract
    {
        [XmlElement(ElementName = "template")] public Template Template { get; set; }
    }

    /// <summary>
    /// Not derived from TaskAbstract, so its fields are declared separately. A change to one shape
    /// does not reach the other.
    /// </summary>
    public class TaskAdd
    {
        /// <summary>
        /// Template is a plain int here, so it serializes as a bare number, or 0 when unset,
        /// whereas Task reads a template element with an id child.
        /// </summary>
        [XmlElement(ElementName = "template")] public int Template { get; set; }

        [XmlElement(ElementName = "beginDateTime")]
        public string BeginDateTime { get; set; }

        [XmlElement(ElementName = "checkResult")]
        public string CheckResult { get; set; }

        [XmlElement(ElementName = "client")] public ClientPf Client { get; set; }

        /// <summary>
        /// Entities.CustomData, so outgoing custom values carry an id and a value rather than a
        /// field object.
        /// </summary>
        [XmlElement(ElementName = "customData")]
        public Entities.CustomData CustomData { get; set; }

        [XmlElement(ElementName = "description")]
        public string Description { get; set; }

        [XmlElement(ElementName = "duration")] public string Duration { get; set; }

        [XmlElement(ElementName = "durationUnit")]
        public string DurationUnit { get; set; }

        [XmlElement(ElementName = "endDateIsSet")]
        public int EndDateIsSet { get; set; }

        [XmlElement(ElementName = "endTime")] public string EndTime { get; set; }

        [XmlElement(ElementName = "general")] public string General { get; set; }

        /// <summary>
        /// Starts at 0 and is filled from the reply by TaskRepository.Add. Update sends whatever Id
        /// the caller has set.
        /// </summary>
        [XmlElement(ElementName = "id")] public int Id { get; set; }

        [XmlElement(ElementName = "importance")]
        public Importance Importance { get; set; }

        [XmlElement(ElementName = "isCloseToDeadline")]
        public string IsCloseToDeadline { get; set; }

        [XmlElement(ElementName = "isNotAcceptedInTime")]
        public string IsNotAcceptedInTime { get; set; }

        [XmlElement(ElementName = "isOverdued")]
        public string IsOverdued { get; set; }

        [XmlElement(ElementName = "owner")] public Owner Owner { get; set; }

        [XmlElement(ElementName = "parent")] public Parent Parent { get; set; }

        [XmlElement(ElementName = "project")] public Project Project { get; set; }

        [XmlElement(ElementName = "starred")] public string Starred { get; set; }

        [XmlElement(ElementName = "status")] public int Status { get; set; }

        [XmlElement(ElementName = "statusSet")]
        public string StatusSet { get; set; }

        [XmlElement(ElementName = "title")] public string Title { get; set; }

        [XmlElement(ElementName = "workers")] public Workers Workers { get; set; }

        /// <summary>
        /// Same empty-string default as in TaskAbstract, so an empty endDate element is always
        /// sent.
        /// </summary>
        [XmlElement(ElementName = "endDate")] public string EndDate { get; set; } = string.Empty;
    }

    /// <summary>
    /// The local CustomData used by TaskAbstract; every customValue child goes into the list.
    /// </summary>
    [XmlRoot(ElementName = "customData")]
    public class CustomData
    {
        [XmlElement(ElementName = "customValue")]
        public List<CustomValue> CustomValue { get; set; }
    }

    [XmlRoot(ElementName = "field")]
    public class Field
    {
        [XmlElement(ElementName = "id")] public string Id { get; set; }
        [XmlElement(ElementName = "name")] public string Name { get; set; }
    }

    /// <summary>
    /// Value and Text are separate elements, and both are kept exactly as received.
    /// </summary>
    [XmlRoot(ElementName = "customValue")]
    public class CustomValue
    {
        [XmlElement(ElementName = "field")] public Field Field { get; set; }
        [XmlElement(ElementName = "value")] public string Value { get; set; }
        [XmlElement(ElementName = "text")] public string Text { get; set; }
    }
}
