/*
 * Reads task status sets through the taskStatus.getSetList request; only GetList sends anything. A
 * failed request and a non-Ok answer both return an empty list together with the answer, so
 * callers check the answer instead of testing for null.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices.ComTypes;
using Planfix.Api.Entities.Contacts;

namespace Planfix.Api.Entities.Process
{
	public class ProcessRepository :IEntityRepository<Entities.Process.TaskStatusSet>
	{
		public (Answer, TaskStatusSet) Get(int id)
		{
			throw new NotImplementedException();
		}
		public (Answer, List<TaskStatusSet>) GetList()
		{
			var requestTaskStatusSets = new RequestProcessGetList();
						
			var repository = new RequestRepository();
						
			var tuple = repository.DoRequest(requestTaskStatusSets);
						
			if (!tuple.Item2)
			{
				return (new Answer(tuple.Item1), new List<TaskStatusSet>());
			}

			// The status is checked before the cast, so an error reply is never read as a
			// status-set list.
			var answer = new Answer(tuple.Item1);
			if (answer.Result != Answer.ResultTypes.Ok)
			{
				return (answer, new List<TaskStatusSet>());
			}

			
			var response = (Process.TaskStatusSetsResponse)tuple.Item1;
			// Either level may be missing: no taskStatusSets node or no items inside it both fall
			// back to an empty list.
			List<TaskStatusSet> taskStatusSets = response.TaskStatusSets?.TaskStatusSet ?? new List<TaskStatusSet>();
			return (answer, taskStatusSets);
		}

		public Answer Add(ref TaskStatusSet entity)
		{
			throw new NotImplementedException();
		}

		public Answer Update(TaskStatusSet entity)
		{
			throw new NotImplementedException();
		}
	}
}
