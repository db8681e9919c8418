/*
 * Builds an inventory-taking page whose goods grid gets one text column for each active good
 * property type. It hides two stock columns when the user lacks view-stock access, then binds the
 * page to an InventoryDoViewModel. When the page loads, each grid column tagged with a guid
 * becomes a checkable item in the grid's context menu. Closing that menu passes it, with the grid,
 * to a helper.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;
using Tellavel.Core;
using Tellavel.Core.Db;
using Tellavel.Core.Entities;
using Tellavel.Core.Entities.Documents;
using Tellavel.Core.Entities.Users;
using static Tellavel.Core.Entities.GlobalDictionaries;
using Tellavel.Core.ViewModels.Inventory;
using Tellavel.Helpers;
using Tellavel.Helpers.XAML.Converters;
using Tellavel.Helpers.Extensions.UIElement;

namespace Tellavel.Forms.Inventory.Pages
{
	public partial class PageInventoryDo
	{
		private InventoryDoViewModel Model => (InventoryDoViewModel)DataContext;

		public PageInventoryDo()
		{
			InitializeComponent();
		}

		public PageInventoryDo(Core.ViewModels.Inventory.Inventory inventory, User user)
		{
			InitializeComponent();

			#region Description columns

			var types = EntityProperties.GetTypesList(EntityTypes.Good, true);
			// Skips deleted types and the listed special uids; each column binds to the good's
			// PropertiesDictionary entry keyed by the type's Uid.
			foreach (var type in types.Where(x => !x.IsDeleted && !x.Uid.IsEither(CertificateNominalUid, CertificateReusableUid, AlcCodeUid, AlcVolumeUid, CapacityUid, ProductCodeUid)))
			{
				var column = new DataGridTextColumn
				{
					Header = type.Name,
					Width = new DataGridLength(100),
					Binding = new Binding($"Good.PropertiesDictionary[{type.Uid}]")
					{
						StringFormat = EntityProperties.GetStringFormat(type)
					}
				};
				// For numeric types, the binding is rebuilt with a DecimalToStringConverter, and
				// the cell takes the number style.
				if (type.Type.IsEither(EntityPropertyTypes.Decimal, EntityPropertyTypes.Integer))
				{
					column.CellStyle = (Style)FindResource("numberCellStyle");
					column.Binding = new Binding($"Good.PropertiesDictionary[{type.Uid}]")
					{
						StringFormat = EntityProperties.GetStringFormat(type),
						Converter = new DecimalToStringConverter()
					};
				}
				// The guid tag lets the Loaded handler find the column and build its menu item.
				column.SetGuid(type.Uid.ToString());
				GoodsList.Columns.Add(column);
			}

			using (var db = Data.GetDataBase())
			{
				var access = new UsersRepository(db).GetAccess(user, Actions.ViewStock);
				if (!access)
				{
					// Single throws unless exactly one column carries this guid.
					GoodsList.Columns.Remove(GoodsList.Columns.Single(x => x.GetGuid() == "3D205A8F-AD38-489A-BF93-3C3498CF57BB"));
					GoodsList.Columns.Remove(GoodsList.Columns.Single(x => x.GetGuid() == "23C00E9D-068D-422E-A131-42FD43915EEF"));
				}

				var newDataContext = new InventoryDoViewModel(inventory)
				{
					DbQuantityVisibility = access ? Visibility.Visible : Visibility.Collapsed,
				};

				DataContext = newDataContext;
			}
			#endregion
		}

		private void UpDownBase_OnValueChanged(object sender, RoutedPropertyChangedEventArgs<object> e)
		{
			Model.ReCalcTotals();
		}

		private void PageInventoryDo_OnLoaded(object sender, RoutedEventArgs e)
		{
			var cm = (ContextMenu)GoodsList.FindResource("ContextMenuGrid");
			// Untagged columns get no menu item; each item starts checked only if its column is
			// visible.
			foreach (var column in GoodsList.Columns.Where(x => x.GetGuid() != string.Empty))
			{
				cm.Items.Add(new MenuItem
				{
					Header = column.Header,
					Uid = column.GetGuid(),
					IsCheckable = true,
					IsChecked = column.Visibility == Visibility.Visible,
				});
			}

			cm.Closed += CmOnClosed;
		}

		private void CmOnClosed(object sender, RoutedEventArgs e)
		{
			Other.IsVisibilityDataGridColumn(GoodsList, (ContextMenu)sender);
		}
	}
}
