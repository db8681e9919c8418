using System;
using System.Collections.Generic;


namespace Planfix.Api.Entities.Handbooks
{
    public class HandbookRepository : IEntityRepository<Handbook>
	{
		public Answer Add(ref Handbook entity)
		{
			throw new NotImplementedException();
		}

		public Answer Update(Handbook entity)
		{
			throw new NotImplementedException();
		}

		public (Answer, Handbook) Get(int id)
		{
			throw new NotImplementedException();
		}

		/// <summary>
		/// Unlike the project list, the result is not checked here. A non-Ok answer is returned
		/// with whatever list was parsed, or with an empty list.
		/// </summary>
		public (Answer, List<Handbook>) GetList()
		{
			var requestHandbooks = new RequestHandbookGetList();

            var repository = new RequestRepository();
						
			var tuple = repository.DoRequest(requestHandbooks);

			if (!tuple.Item2)
			{
				return (new Answer(tuple.Item1), new List<Handbook>());
			}

			// Both a missing node and a missing list turn into an empty list, so callers never get
			// null here.
			List<Handbook> entities = ( (HandbooksArrayResponse)tuple.Item1).Handbooks?.EntitiesList ?? new List<Handbook>();
			return (new Answer(tuple.Item1), entities);
		}

		/* Работа со справочниками происходит на двух уровнях:
		 * 1. Мы можем создать по нескольку справочников на одном лвл - самый обычный (обычная запись (листок))
		 * 2. Можем создать группу - это уже контейнер, в нём могут быть как справочники, так и группы
		 */

		public (Answer,Handbook) GetHandbookStructure(Handbook handbook)
		{
			// Only handbook is set; usually its id is all that is needed.
			var requestStructure = new RequestHandbookGetStructure()
			{
				handbook = handbook
			};

			var repository = new RequestRepository();

			var tuple = repository.DoRequest(requestStructure);

			if (!tuple.Item2)
			{
				// On failure the handbook is null, not an empty object, so callers must check for
				// it.
				return (new Answer(tuple.Item1), null);
			}

			// This can still be null when the answer is not Ok, because the result is not checked.
			Handbook structure = ((HandbookStructureResponse)tuple.Item1).Handbook;
			return (new Answer(tuple.Item1), structure);
		}


		//Добавление справочника - хоть мы и указываем parentKey, всё равно он попадает в корень!
		/* Поэтому, нам сначала необходимо создавать группы, а только
		 * после создания группы, как корневого справочника (или с указанием parentKey)
		 * его перемещать в группу уже двигаем кнопкой на сайте или через update для справочника!
		 */
		
		//Для имени справочников (не для групп) стоит указывать имя из настроек группы (название колонки)
		public (Answer, int) AddItemForHandbook(Handbook handbook, CustomData data, int idGroup = 0, bool isGroup = false, string name = "")
		{
			// idGroup 0 is sent as parentKey 0, which is the default and means no parent is
			// chosen.
			var request = new RequestAddHandbookItem()
			{
				handbook = handbook,
				customData = data,
				isGroup = isGroup,
				parentKey = idGroup,
				name = name
			};

			var repository = new RequestRepository();

			var tuple = repository.DoRequest(request);

			if (!tuple.Item2)
			{
				// 0 stands for "no key" on failure, so 0 must not be taken as a real key.
				return (new Answer(tuple.Item1),0);
			}

			var responce = (AddItemHandbookResponse)tuple.Item1;

			// A non-Ok answer still reaches here, and key is then likely 0 by default, so check
			// the Answer first.
			return (new Answer(tuple.Item1), responce.key);
		}

		public (Answer, int) UpdateItemForHandbook(Handbook handbook, CustomData data, int key, int idGroup = 0, bool isGroup = false, string name = "")
		{
			// Every field is sent again, so any left at its default, such as an empty name or
			// parentKey 0, is sent too.
			var request = new RequestUpdateHandbookItem()
			{
				handbook = handbook,
				customData = data,
				key = key,
				isGroup = isGroup,
				parentKey = idGroup,
				name = name
			};

			var repository = new RequestRepository();

			var tuple = repository.DoRequest(request);

			if (!tuple.Item2)
			{
				return (new Answer(tuple.Item1), 0);
			}

			// The cast works only because responseType is UpdateItemHandbookResponse.
			var responce = (UpdateItemHandbookResponse)tuple.Item1;

			return (new Answer(tuple.Item1), responce.key);
		}
	}
}
