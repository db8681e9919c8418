/*
 * Reads projects through the project.getList request; GetList is the only method that sends one.
 * It uses default paging, so at most the first 100 projects come back. It returns an empty list
 * when the request fails, when the answer is not Ok, or when the reply has no projects.
 */
using System.Collections.Generic;
using Planfix.Api.Entities.Contacts;

namespace Planfix.Api.Entities.Projects
{
    public class ProjectRepository : IEntityRepository<Project>
    {
        public Answer Add(ref Project entity)
        {
            throw new System.NotImplementedException();
        }

        public Answer Update(Project entity)
        {
            throw new System.NotImplementedException();
        }

        public (Answer, Project) Get(int id)
        {
            throw new System.NotImplementedException();
        }

		public (Answer, List<Project>) GetList()
        {
			var requestProjectsList = new RequestProjectGetList();
						
			var repository = new RequestRepository();
						
			var tuple = repository.DoRequest(requestProjectsList);
						
            if (!tuple.Item2)
            {
                return (new Answer(tuple.Item1), new List<Project>());
            }
            var answer = new Answer(tuple.Item1);
            if (answer.Result != Answer.ResultTypes.Ok)
            {
                return (answer, new List<Project>());
            }
			
			// The answer was checked as Ok before this point, so the reply is read as a project
			// list.
			var response = (ProjectsResponse)tuple.Item1;
			

			// A missing projects node or a missing project list both become an empty list.
			List<Project> entities = response.Projects?.Project ?? new List<Project>();
			return (answer, entities);
		}
	}
}
