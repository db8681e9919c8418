/*
 * Handbook group with an id and a name, separate from contact groups.
 */
namespace Planfix.Api.Entities.Handbooks
{
	public class Group: IEntity
	{
		public int id { get; set; }
		public string name { get; set; }
	}
}
