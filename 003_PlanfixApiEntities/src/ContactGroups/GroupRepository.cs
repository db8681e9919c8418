/*
 * Reads contact groups through the group-list request. Get has no request of its own: it calls
 * GetList and picks the first group with a matching id, so every lookup costs a full list fetch.
 */
using System.Collections.Generic;
using System.Linq;

namespace Planfix.Api.Entities.ContactGroups
{
	public class GroupRepository : IEntityRepository<Group>
	{
		public Answer Add(ref Group entity)
		{
			throw new System.NotImplementedException();
		}

		public Answer Update(Group entity)
		{
			throw new System.NotImplementedException();
		}

		public (Answer, Group) Get(int id)
		{
			var (answer, groups) = GetList();
			if (answer.Result == Answer.ResultTypes.Ok)
			{
				// Gives null when no group has this id, even though the answer still reports Ok.
				return (answer, groups.FirstOrDefault(group => group.id == id));
			}

			return (answer, null);
		}

		public (Answer, List<Group>) GetList()
		{
			var repository = new RequestRepository();

			var tuple = repository.DoRequest(new RequestGroupGetList());
			// Item2 false means the request failed; the answer is still built from Item1, and an
			// empty list spares callers a null check.
			if (!tuple.Item2)
			{
				return (new Answer(tuple.Item1), new List<Group>());
			}
			var answer = new Answer(tuple.Item1);
			if (answer.Result != Answer.ResultTypes.Ok)
			{
				return (answer, new List<Group>());
			}
			// A reply without a contactGroups element yields an empty list rather than null.
			var entities = ((ContactGroupArrayResponse)tuple.Item1).contactGroups?.EntitiesList ?? new List<Group>();
			return (answer, entities);
		}

	}
}
