// The library's jobs, run through its repositories against the tracker API stand-in
// (stubs/trackerapi), started in-process on a free loopback port.
using System;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using Planfix.Api;
using Planfix.Api.Entities;
using Planfix.Api.Entities.Contacts;
using TrackerApi;
using Xunit;
using ActionEntity = Planfix.Api.Entities.Action.Action;
using ActionRepository = Planfix.Api.Entities.Action.ActionRepository;
using Analitic = Planfix.Api.Entities.Analitics.Analitic;
using AnaliticData = Planfix.Api.Entities.Analitics.AnaliticData;
using AnaliticRepository = Planfix.Api.Entities.Analitics.AnaliticRepository;
using Analitics = Planfix.Api.Entities.Analitics.Analitics;
using ContactGroup = Planfix.Api.Entities.ContactGroups.Group;
using GroupRepository = Planfix.Api.Entities.ContactGroups.GroupRepository;
using Handbook = Planfix.Api.Entities.Handbooks.Handbook;
using HandbookRepository = Planfix.Api.Entities.Handbooks.HandbookRepository;
using ItemData = Planfix.Api.Entities.Analitics.ItemData;
using ProcessRepository = Planfix.Api.Entities.Process.ProcessRepository;
using ProjectRepository = Planfix.Api.Entities.Projects.ProjectRepository;
using TaskAdd = Planfix.Api.Entities.Task.TaskAdd;
using TaskEntity = Planfix.Api.Entities.Task.Task;
using TaskRepository = Planfix.Api.Entities.Task.TaskRepository;

public sealed class StubFixture : IDisposable
{
    /// <summary>
    /// The fixture starts the stub once on a free loopback port. The key and token given here are
    /// the ones every test's Config repeats. The last test swaps in a different token to get a
    /// rejected-credentials answer.
    /// </summary>
    public readonly TrackerApiStub Stub = new TrackerApiStub(FreePort(), "key", "token");

    /// <summary>
    /// Binding to port 0 lets the operating system choose an unused loopback port. The port is read
    /// back, then released so the stub or a dead-address test can use it.
    /// </summary>
    public static int FreePort()
    {
        var probe = new TcpListener(IPAddress.Loopback, 0);
        probe.Start();
        var port = ((IPEndPoint)probe.LocalEndpoint).Port;
        probe.Stop();
        return port;
    }

    /// <summary>
    /// xUnit disposes the class fixture after the last test of ApiTests, which shuts the stub down.
    /// </summary>
    public void Dispose() => Stub.Dispose();
}

// One class: the tests run one after another, as ConfigManager.Config is shared.
public class ApiTests : IClassFixture<StubFixture>
{
    const Answer.ResultTypes Ok = Answer.ResultTypes.Ok, Error = Answer.ResultTypes.Error;
    readonly StubFixture fixture;

    /// <summary>
    /// xUnit builds a new ApiTests instance for each test, so this constructor resets the shared
    /// ConfigManager.Config before every test. It undoes the dead address and wrong token that two
    /// tests set.
    /// </summary>
    public ApiTests(StubFixture fixture)
    {
        this.fixture = fixture;
        ConfigManager.Config = new Config("test", fixture.Stub.Url, "key", "token");
    }

    /// <summary>
    /// The test runs a full contact round trip. Add is expected to fill id, general and userid
    /// through the ref argument. Group 2 is one of the two groups the groups test finds in the
    /// stub.
    /// </summary>
    [Fact]
    public void Contacts_AddGetUpdateFindListDelete()
    {
        var repo = new ContactRepository();
        var contact = new Contact { name = "Анна", lastName = "Смирнова", email = "anna@example.com", group = new ContactGroup { id = 2 } };
        Assert.Equal(Ok, repo.Add(ref contact).Result);
        Assert.True(contact.id > 0 && contact.general > 0 && contact.userid > 0);
        Assert.Equal("Смирнова", repo.GetById(contact.id).lastName);
        Assert.Equal(contact.id, repo.GetByGeneral(contact.general).id);

        // GetByEmail must return exactly one contact carrying the new description, which shows
        // that Update reached the stub.
        contact.description = "постоянный покупатель";
        Assert.Equal(statuses.ok, repo.Update(contact).status);
        var (found, answer) = repo.GetByEmail("anna@example.com");
        Assert.Equal(Ok, answer.Result);
        Assert.Equal("постоянный покупатель", Assert.Single(found).description);
        Assert.Contains(repo.GetList(), c => c.id == contact.id);

        // After Delete, GetById gives null rather than an error object, and GetList no longer
        // holds the id.
        Assert.Equal(statuses.ok, repo.Delete(contact).status);
        Assert.Null(repo.GetById(contact.id));
        Assert.DoesNotContain(repo.GetList(), c => c.id == contact.id);
    }

    /// <summary>
    /// The stub starts with groups 1 and 2. An unknown id still gives a tuple, whose group part is
    /// null.
    /// </summary>
    [Fact]
    public void Groups_GetListAndGet()
    {
        var repo = new GroupRepository();
        var (answer, groups) = repo.GetList();
        Assert.Equal(Ok, answer.Result);
        Assert.Equal(new[] { 1, 2 }, groups.Select(g => g.id));
        Assert.Equal("Поставщики", repo.Get(2).Item2.name);
        Assert.Null(repo.Get(99).Item2);
    }

    /// <summary>
    /// The handbook named Товары is looked up by name. Its field names must come back in order. The
    /// new record's value is keyed by the first field's Id.
    /// </summary>
    [Fact]
    public void Handbooks_ListStructureAddAndUpdateRecord()
    {
        var repo = new HandbookRepository();
        var (answer, list) = repo.GetList();
        Assert.Equal(Ok, answer.Result);
        var goods = list.Single(h => h.name == "Товары");
        var structure = repo.GetHandbookStructure(new Handbook { id = goods.id }).Item2;
        Assert.Equal(new[] { "Наименование", "Цена", "Единица" }, structure.fields.Field.Select(f => f.Name));

        var data = new CustomData { CustomValue = new() { new CustomValue { Id = structure.fields.Field[0].Id, Value = "Хлеб" } } };
        var (added, key) = repo.AddItemForHandbook(goods, data);
        Assert.Equal(Ok, added.Result);
        Assert.True(key > 0);
        // An update keeps the record key and returns it unchanged. A key 100 past it does not
        // exist and gives Error.
        var (updated, sameKey) = repo.UpdateItemForHandbook(goods, data, key, name: "Хлеб белый");
        Assert.Equal((Ok, key), (updated.Result, sameKey));
        Assert.Equal(Error, repo.UpdateItemForHandbook(goods, data, key + 100).Item1.Result);
    }

    [Fact]
    public void ProcessesAndProjects_GetList()
    {
        var (setsAnswer, sets) = new ProcessRepository().GetList();
        Assert.Equal(Ok, setsAnswer.Result);
        Assert.Equal(new[] { "1", "2" }, sets.Select(s => s.Id));
        var (projectsAnswer, projects) = new ProjectRepository().GetList();
        Assert.Equal(Ok, projectsAnswer.Result);
        Assert.Equal(new[] { "Магазин", "Поставки" }, projects.Select(p => p.Title));
    }

    /// <summary>
    /// Add fills Id and General; General is a string and is parsed back to an int for GetByGeneral.
    /// The update sends only Id, Title and Status, yet the listed task still has project 1. So
    /// fields left out of an update keep their values.
    /// </summary>
    [Fact]
    public void Tasks_AddGetUpdateListAndTemplates()
    {
        var repo = new TaskRepository();
        var task = new TaskAdd { Title = "Принять товар", Template = 1, Project = new Project { Id = 1 } };
        Assert.Equal(Ok, repo.Add(ref task).Result);
        Assert.True(task.Id > 0);
        Assert.Equal("Принять товар", repo.Get(task.Id).contact.Title);
        var byGeneral = repo.GetByGeneral(int.Parse(task.General)).contact;
        Assert.Equal((task.Id, 1), (byGeneral.Id, byGeneral.Template.Id));

        Assert.Equal(Ok, repo.Update(new TaskAdd { Id = task.Id, Title = "Товар принят", Status = 3 }).Result);
        var listed = repo.GetList().contacts.Single(t => t.Id == task.Id);
        Assert.Equal(("Товар принят", 3, 1), (listed.Title, listed.Status, listed.Project.Id));
        Assert.Equal("Заказ покупателя", Assert.Single(repo.GetListTemplate().tasks).Title);
    }

    /// <summary>
    /// Analitics come back in the stub's order. An unknown id makes GetInfo return null.
    /// </summary>
    [Fact]
    public void Analitics_ListInfoAndGetInfo()
    {
        var repo = new AnaliticRepository();
        var (answer, list) = repo.GetListInfo();
        Assert.Equal(Ok, answer.Result);
        Assert.Equal(new[] { "Продажа", "Звонок" }, list.Select(a => a.Name));
        Assert.Equal(new[] { "Товар", "Количество" }, repo.GetInfo(list[0].Id).Fields.Field.Select(f => f.Name));
        Assert.Null(repo.GetInfo(99));
    }

    /// <summary>
    /// An action is linked to a freshly added task. Its Id is set only when the answer is Ok. Task
    /// 99999 does not exist, so that Add gives Error and leaves Id null.
    /// </summary>
    [Fact]
    public void Action_AddToTask_IdOnlyOnOk()
    {
        var task = new TaskAdd { Title = "Звонок клиенту" };
        new TaskRepository().Add(ref task);
        var data = new AnaliticData { ItemData = new() { new ItemData(201, "договорились") } };
        var action = new ActionEntity
        {
            Description = "Позвонили", Task = new TaskEntity { Id = task.Id },
            Analitics = new Analitics { Analitic = new() { new Analitic { Id = 2, AnaliticData = data } } }
        };
        Assert.Equal(Ok, new ActionRepository().Add(ref action).Result);
        Assert.False(string.IsNullOrEmpty(action.Id));

        var orphan = new ActionEntity { Description = "?", Task = new TaskEntity { Id = 99999 } };
        Assert.Equal(Error, new ActionRepository().Add(ref orphan).Result);
        Assert.Null(orphan.Id);
    }

    /// <summary>
    /// The second contact reuses the first one's e-mail. Add still ends Ok, with the second
    /// contact's email cleared to "" and a new id. A search by that e-mail then finds only the
    /// first contact.
    /// </summary>
    [Fact]
    public void ContactAdd_NonUniqueEmail_RetriesWithEmailCleared()
    {
        var repo = new ContactRepository();
        var first = new Contact { name = "Олег", email = "oleg@example.com" };
        var second = new Contact { name = "Олег Второй", email = "oleg@example.com" };
        repo.Add(ref first);
        Assert.Equal(Ok, repo.Add(ref second).Result);
        Assert.Equal("", second.email);
        Assert.NotEqual(first.id, second.id);
        Assert.Equal(first.id, Assert.Single(repo.GetByEmail("oleg@example.com").Item1).id);
    }

    /// <summary>
    /// The address points at a port with no listener, and the repositories report this failure in
    /// different ways. Contact GetList and Update give null. The task list gives an Error answer
    /// whose code is NoError, plus a null list. Contact Add gives Error and leaves id at 0.
    /// </summary>
    [Fact]
    public void FailedTransport_GivesNullOrErrorAnswer()
    {
        ConfigManager.Config = new Config("test", $"http://127.0.0.1:{StubFixture.FreePort()}/", "key", "token");
        Assert.Null(new ContactRepository().GetList());
        Assert.Null(new ContactRepository().Update(new Contact { id = 1 }));
        var (answer, tasks) = new TaskRepository().GetList();
        Assert.Equal((Error, Answer.ErrorCodes.NoError), (answer.Result, answer.ErrorCode));
        Assert.Null(tasks);
        var contact = new Contact { name = "Нет связи" };
        Assert.Equal(Error, new ContactRepository().Add(ref contact).Result);
        Assert.Equal(0, contact.id);
    }

    [Fact]
    public void ErrorStatus_MapsToAnswerErrorCode()
    {
        var (answer, task) = new TaskRepository().Get(99999);
        // The cast works because the stub's NotFound code equals the ErrorCodes value the library
        // maps that status to.
        Assert.Equal((Error, (Answer.ErrorCodes)TrackerApiStub.NotFound), (answer.Result, answer.ErrorCode));
        Assert.NotEmpty(answer.Message);
        Assert.Null(task);

        // With a wrong token, groups come back as an empty list rather than null, contact GetList
        // gives null, and GetByEmail gives an empty list with WrongApiKey.
        ConfigManager.Config = new Config("test", fixture.Stub.Url, "key", "wrong");
        var (groupsAnswer, groups) = new GroupRepository().GetList();
        Assert.Equal((Error, Answer.ErrorCodes.WrongApiKey), (groupsAnswer.Result, groupsAnswer.ErrorCode));
        Assert.Empty(groups);
        Assert.Null(new ContactRepository().GetList());
        var (contacts, contactsAnswer) = new ContactRepository().GetByEmail("anna@example.com");
        Assert.Equal((Error, Answer.ErrorCodes.WrongApiKey), (contactsAnswer.Result, contactsAnswer.ErrorCode));
        Assert.Empty(contacts);
    }
}
