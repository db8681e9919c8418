/*
 * Contact group whose lowercase property names match the XML elements id and name.
 */
namespace Planfix.Api.Entities.ContactGroups
{
	public class Group
	{
		public int id { get; set; }
        public string name { get; set; }
    }
}
