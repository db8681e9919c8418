/*
 * Opens this window modally over a view model built from the file path and user, then returns the
 * chosen mapping, group and the view model's result flag.
 */
using System.Windows;
using Tellavel.Core.Entities.GoodGroups;
using Tellavel.Core.Entities.Users;
using Tellavel.Helpers;

namespace Tellavel.Forms.Waybills;

public partial class FrmUpdFieldsMapping : WindowWithSize
{
    public FrmUpdFieldsMapping()
    {
        InitializeComponent();
    }

    public bool ShowMapping(string pathUpd, User authUser, out UpdImportFieldsMapping mapping, out Group group)
    {
        var vm = new UpdFieldsMappingViewModel(pathUpd, authUser)
        {
            CloseAction = Close,
            FormToSHow = this
        };
        DataContext = vm;
        // ShowDialog blocks until the window closes, so the values read below are the final
        // selections.
        ShowDialog();
        mapping = vm.Mapping;
        group = vm.SelectedGroup;
        return vm.Result;
    }
}
