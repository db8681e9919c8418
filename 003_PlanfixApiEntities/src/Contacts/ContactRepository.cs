/*
 * Wraps each contact API call. Every method builds a request object, sends it through a new
 * RequestRepository and casts Item1 to the response type tied to that request. When Item2 is false
 * the request failed: the methods returning IResponse or Contact then return null, while Add and
 * GetByEmail turn the failure into an Answer. Add also changes the contact it is given: on a
 * non-unique-email error it clears the email and resends, and on success it copies the server's
 * id, userid and general back into it.
 */
using System.Collections.Generic;
using Planfix.Api.Entities.ContactGroups;

namespace Planfix.Api.Entities.Contacts
{
	public class ContactRepository
	{
		/// <summary>
		/// Returns the raw response, or null if the request failed; callers read its status
		/// themselves.
		/// </summary>
		public IResponse Delete(Contact entity)
		{
			var request = new RequestContactDelete
			{
				contact = entity
			};

			var repository = new RequestRepository();

			var tuple = repository.DoRequest(request);
			if (!tuple.Item2)
			{
				return null;
			}

            return tuple.Item1;
        }

		public Answer Add(ref Contact entity)
		{
			// Counts the attempts, at most three; only a non-unique-email error leads to another
			// send.
			int i = 0;
			while (i < 3)
			{
				i++;
				var request = new RequestContactAdd
				{
					contact = entity
				};

				var repository = new RequestRepository();

				var tuple = repository.DoRequest(request);
				if (!tuple.Item2)
				{
					return new Answer(tuple.Item1);
				}
				var response = (RequestContactAdd.ContactAddResponse)tuple.Item1;

				var answer = new Answer(response);
				if (answer.Result != Answer.ResultTypes.Ok)
				{
					// A duplicate email is dropped and the contact is sent again. For example,
					// attempt one fails on the email and attempt two goes out with an empty email.
					if (answer.ErrorCode == Answer.ErrorCodes.NonUniqueEmail)
					{
						// The caller's contact keeps the empty email even if a later attempt
						// fails.
						entity.email = string.Empty;
						continue;
					}

					return answer;
				}
				// Copies the values the server assigned into the caller's contact.
				entity.id = response.contact.id;
				entity.userid = response.contact.userid;
				entity.general = response.contact.general;

				return answer;
			}

			// Reached only when all three attempts ended in a non-unique-email error.
			return new Answer { Result = Answer.ResultTypes.Error };
		}
		
		
		public IResponse Update(Contact entity)
		{
			var request = new RequestContactUpdate
			{
				contact = entity
			};

			var repository = new RequestRepository();

			var tuple = repository.DoRequest(request);
			if (!tuple.Item2)
			{
				return null;
			}

			return tuple.Item1;
		}

		/// <summary>
		/// Получение контакта по переданному id
		/// </summary>
		public Contact GetById(int id)
		{
			// The id is the lookup key; the other int fields are still serialized with their
			// default of 0.
			var contactRequest = new RequestContactGet
			{
				contact = new Contact
				{
					id = id
				}
			};

			var repository = new RequestRepository();
			
			var tuple = repository.DoRequest(contactRequest);
						
			if (!tuple.Item2)
			{
				return null;
			}

			// The reply status is not checked here; a reply with no contact element gives null.
			return ((RequestContactGet.ContactGetResponse)tuple.Item1).contact;
		}
		
		/// <summary>
		/// Получение контакта по переданному general
		/// </summary>
		public Contact GetByGeneral(int general)
		{
			// Looks up by general instead of id, so id goes out as 0.
			var contactRequest = new RequestContactGet
			{
				contact = new Contact
				{
					general = general
				}
			};

			var repository = new RequestRepository();
			
			var tuple = repository.DoRequest(contactRequest);
						
			if (!tuple.Item2)
			{
				return null;
			}

			return ((RequestContactGet.ContactGetResponse)tuple.Item1).contact;
		}
		
		/// <summary>
		/// Получение списка контактов Planfix
		/// </summary>
		public List<Contact> GetList()
		{
			// Default paging asks for page 1 with a size of 100, so at most the first 100 contacts
			// come back.
			var contactsListRequest = new RequestContactGetList();

			var repository = new RequestRepository();
			
			var tuple = repository.DoRequest(contactsListRequest);
			if (!tuple.Item2)
			{
				return null;
			}

			// If contacts is missing this returns null.
			return ((ContactsArrayResponse)tuple.Item1).contacts?.EntitiesList;
		}


		public (List<Contact>, Answer) GetByEmail(string email)
		{
			// One equal filter on email; the filter type is written as its number, 4005.
			var contactsListRequest = new RequestContactGetList()
			{
				filters = new List<RequestContactGetList.filter>()
				{
					new RequestContactGetList.filter()
					{
						oper = RequestContactGetList.operators.equal,
						value = email,
						type = RequestContactGetList.filterTypes.email
					}
				}
			};

			var repository = new RequestRepository();

			var tuple = repository.DoRequest(contactsListRequest);

			if (!tuple.Item2)
			{
				// A failed request still gives an empty list, never null.
				return (new List<Contact>(), new Answer(tuple.Item1));
			}

			// An error answer has no contacts element and gives an empty list.
			var entities = ((ContactsArrayResponse)tuple.Item1).contacts?.EntitiesList ?? new List<Contact>();
			var result = new Answer(tuple.Item1);

			return (entities, result);
		}
	}
}
