// Example of the 003 library: points ConfigManager.Config at the tracker API (by default the
// stand-in stubs/trackerapi on 127.0.0.1:8089), adds a contact, finds it by e-mail, adds a task
// for it and lists the tasks. Address: first argument, else TRACKER_API_URL; credentials:
// TRACKER_STUB_KEY / TRACKER_STUB_TOKEN (default "key" / "token").
// The library itself echoes every request and reply body to the console.
using System;
using Planfix.Api;
using Planfix.Api.Entities;
using Planfix.Api.Entities.Contacts;
using TaskRepository = Planfix.Api.Entities.Task.TaskRepository;
using TaskAdd = Planfix.Api.Entities.Task.TaskAdd;

var url = args.Length > 0 ? args[0] : Environment.GetEnvironmentVariable("TRACKER_API_URL") ?? "http://127.0.0.1:8089/";
ConfigManager.Config = new Config("example", url,
    Environment.GetEnvironmentVariable("TRACKER_STUB_KEY") ?? "key",
    Environment.GetEnvironmentVariable("TRACKER_STUB_TOKEN") ?? "token");

var contacts = new ContactRepository();
var contact = new Contact { name = "Иван", lastName = "Петров", email = "ivan.petrov@example.com" };
var added = contacts.Add(ref contact);
Console.WriteLine($"== contact.add: {added.Result} {added.ErrorCode} {added.Message} -> id {contact.id}, general {contact.general}, e-mail '{contact.email}'");

var (found, findAnswer) = contacts.GetByEmail("ivan.petrov@example.com");
Console.WriteLine($"== contacts with e-mail ivan.petrov@example.com: {findAnswer.Result}, {found.Count} found");
foreach (var c in found) Console.WriteLine($"   id {c.id}, general {c.general}: {c.name} {c.lastName} <{c.email}>");

var tasks = new TaskRepository();
var task = new TaskAdd { Title = "Позвонить клиенту", Description = "Уточнить заказ", Client = new ClientPf { Id = contact.id } };
var taskAnswer = tasks.Add(ref task);
Console.WriteLine($"== task.add: {taskAnswer.Result} {taskAnswer.ErrorCode} {taskAnswer.Message} -> id {task.Id}, general {task.General}");

var (listAnswer, list) = tasks.GetList();
Console.WriteLine($"== task.getList: {listAnswer.Result}, {list?.Count ?? 0} tasks");
foreach (var t in list ?? new()) Console.WriteLine($"   id {t.Id}, general {t.General}: {t.Title} (client {t.Client?.Id})");
return added.Result == Answer.ResultTypes.Ok && taskAnswer.Result == Answer.ResultTypes.Ok ? 0 : 1;
