/*
 * Describes the project element as the API returns it. A Project has nested owner, client, group,
 * parent and template references, plus status flags, dates and counts kept as raw strings. Field
 * and CustomValue here let a custom value carry its field descriptor together with both a value
 * and a text. CustomData in this namespace maps a single customValue, unlike the list-based
 * Entities.CustomData.
 */
using System.Xml.Serialization;

namespace Planfix.Api.Entities.Projects;

[XmlRoot(ElementName = "field")]
public class Field
{
    [XmlElement(ElementName = "id")]
    public string Id { get; set; }

    [XmlElement(ElementName = "name")]
    public string Name { get; set; }
}

[XmlRoot(ElementName = "customValue")]
public class CustomValue
{
    /// <summary>
    /// Each custom value nests a whole field element with its string id and name, rather than a
    /// bare numeric id.
    /// </summary>
    [XmlElement(ElementName = "field")] public Field Field { get; set; }

    [XmlElement(ElementName = "value")] public string Value { get; set; }

    [XmlElement(ElementName = "text")] public string Text { get; set; }
}

[XmlRoot(ElementName = "customData")]
public class CustomData
{
    /// <summary>
    /// A single object rather than a list, so this shape models one customValue child.
    /// </summary>
    [XmlElement(ElementName = "customValue")]
    public CustomValue CustomValue { get; set; }
}

[XmlRoot(ElementName = "project")]
public class Project
{
    /// <summary>
    /// Id is an int, while every nested reference in this namespace uses a string id.
    /// </summary>
    [XmlElement(ElementName = "id")]
    public int Id { get; set; }

    [XmlElement(ElementName = "title")]
    public string Title { get; set; }

    [XmlElement(ElementName = "description")]
    public string Description { get; set; }

    /// <summary>
    /// Owner, Client, Group, Parent and Template resolve to the string-id classes in this Projects
    /// namespace.
    /// </summary>
    [XmlElement(ElementName = "owner")] public Owner Owner { get; set; }

    [XmlElement(ElementName = "client")] public Client Client { get; set; }

    [XmlElement(ElementName = "group")] public Group Group { get; set; }

    [XmlElement(ElementName = "parent")] public Parent Parent { get; set; }

    [XmlElement(ElementName = "template")] public Template Template { get; set; }

    /// <summary>
    /// Status, Hidden, the dates, TaskCount and the deadline flags stay strings, so their values
    /// pass through unparsed.
    /// </summary>
    [XmlElement(ElementName = "status")] public string Status { get; set; }

    [XmlElement(ElementName = "hidden")] public string Hidden { get; set; }

    [XmlElement(ElementName = "hasEndDate")]
    public string HasEndDate { get; set; }

    [XmlElement(ElementName = "endDate")] public string EndDate { get; set; }

    [XmlElement(ElementName = "beginDate")]
    public string BeginDate { get; set; }

    [XmlElement(ElementName = "taskCount")]
    public string TaskCount { get; set; }

    [XmlElement(ElementName = "isOverdued")]
    public string IsOverdued { get; set; }

    [XmlElement(ElementName = "isCloseToDeadline")]
    public string IsCloseToDeadline { get; set; }

    [XmlElement(ElementName = "customData")]
    public CustomData CustomData { get; set; }
}
