/*
 * Wraps the task API calls. Each method builds the matching request object, runs it through a new
 * RequestRepository, and turns the reply into an Answer, returning task data only when the reply
 * parsed. When DoRequest fails, the Answer is built from a null response, so an Error result with
 * the NoError code means the failure happened before any API reply was read.
 */
using System.Collections.Generic;
using System.Linq;

namespace Planfix.Api.Entities.Task
{
    public class TaskRepository
    {
        /// <summary>
        /// entity is passed by ref, but on success only its Id and General are written; the
        /// reference itself is never replaced.
        /// </summary>
        public Answer Add(ref TaskAdd entity)
        {
            var request = new RequestTaskAdd
            {
                task = entity
            };
            var repo = new RequestRepository();

            var (response, serializeOk) = repo.DoRequest(request);

            // response is null here, so this Answer is always Error.
            if (!serializeOk)
            {
                return new Answer(response);
            }

            // The cast holds as long as responseType keeps its default of TaskAddResponse.
            var result = (TaskAddResponse)response;
            var answer = new Answer(result);

            if (answer.Result != Answer.ResultTypes.Ok)
                return answer;

            // Copies the Id and General assigned by the server into the caller's TaskAdd.
            entity.Id = result.task.Id;
            entity.General = result.task.General;

            return answer;
        }

        //Получить задачу по ID/General
        public (Answer answer, Task contact) Get(int id)
        {
            // Only Id is set. General stays null and is omitted, while the other int fields still
            // go out as 0.
            var request = new RequestTaskGet
            {
                Task = new Task
                {
                    Id = id
                }
            };
            var repo = new RequestRepository();
            var (response, serializeOk) = repo.DoRequest(request);

            if (!serializeOk)
            {
                return (new Answer(response), null);
            }

            var answer = new Answer(response);

            if (answer.Result != Answer.ResultTypes.Ok)
                return (answer, null);

            var answerTask = ((ResponseGet)response).Task;
            return (answer, answerTask);
        }

        //Получить задачу по ID/General
        public (Answer answer, Task contact) GetByGeneral(int general)
        {
            // Only General is set, as text, so 57 is sent as the text 57. Id goes out as 0.
            var request = new RequestTaskGet
            {
                Task = new Task
                {
                    General = general.ToString()
                }
            };
            var repo = new RequestRepository();
            var (response, serializeOk) = repo.DoRequest(request);

            if (!serializeOk)
            {
                return (new Answer(response), null);
            }

            var answer = new Answer(response);

            if (answer.Result != Answer.ResultTypes.Ok)
                return (answer, null);

            var answerTask = ((ResponseGet)response).Task;
            return (answer, answerTask);
        }

        //Получить лист задач / Получить пачку задач / Выгрузить пачку
        public (Answer answer, List<Task> contacts) GetList()
        {
            // The default request has no filters and asks only for page 1 of size 100; no paging
            // loop follows.
            var request = new RequestTaskGetList();
            var repo = new RequestRepository();
            var (response, serializeOk) = repo.DoRequest(request);

            if (!serializeOk)
            {
                // On a transport or parse failure the list is null, while an API error gives an
                // empty list, so callers must handle both.
                return (new Answer(response), null);
            }

            var answer = new Answer(response);

            if (answer.Result != Answer.ResultTypes.Ok)
                return (answer, new List<Task>());

            // Missing tasks element or task entries give an empty list.
            List<Task> answerTasks = ((ResponseGetList)response).Tasks?.Task?.ToList() ?? new List<Task>();
            return (answer, answerTasks);
        }

        //Получить список шаблонов задач
        public (Answer answer, List<Task> tasks) GetListTemplate()
        {
            // The same list call as GetList, with Target set to template.
            var request = new RequestTaskGetList
            {
                Target = target.template
            };
            var repo = new RequestRepository();
            var (response, serializeOk) = repo.DoRequest(request);

            if (!serializeOk)
            {
                // Unlike GetList, a failure here gives an empty list rather than null.
                return (new Answer(response), new List<Task>());
            }

            // There is no Ok check: an API error still returns the answer together with the list
            // parsed from the reply, which is empty when the tasks element is missing.
            var answer = new Answer(response);
            List<Task> answerTasks = ((ResponseGetList)response).Tasks?.Task?.ToList() ?? new List<Task>();
            return (answer, answerTasks);
        }

        //Изменить задачу
        public Answer Update(TaskAdd entity)
        {
            var request = new RequestTaskUpdate
            {
                task = entity
            };
            var repo = new RequestRepository();
            var (response, serializeOk) = repo.DoRequest(request);

            // serializeOk is not checked. A failed call gives Error through the null response, and
            // the task in the reply is discarded.
            var answer = new Answer(response);

            return answer;
        }
    }
}
