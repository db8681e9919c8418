/*
 * Drives a label-printing scale through a late-bound driver object kept in Driver. Connect creates
 * the driver, applies the LAN address and port from the shared devices config plus a timeout of
 * 15, and opens the connection. Connect, Disconnect and each SendGood upload judge success by the
 * driver's ResultCode being 0. SendGood uses Driver without a null check, so Connect must have
 * loaded the driver first. ShowProperties opens a LAN-only settings form over the same connection
 * section.
 */
using Tellavel.Core.Config;
using Tellavel.Core.Devices.ScalesWIthLabels.Models.Base;
using Tellavel.Core.Entities;
using Tellavel.Forms.Settings.Devices;
using Tellavel.Helpers;
using Tellavel.Helpers.Logging;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Tellavel.Core.Devices.ScalesWIthLabels.Models
{
    public class Digi : IScalesWIthLabels, IDevice
    {
        private dynamic Driver { get; set; }
        private Config.Devices DevicesConfig { get; }

        public Digi(Config.Devices devicesConfig)
        {
            DevicesConfig = devicesConfig;
        }

        public IDevice.DeviceTypes Type()
        {
            return IDevice.DeviceTypes.ScaleWithLable;
        }

        public string Name => "Digi";

        public bool ShowProperties()
        {
            var conf = new ConnectionSettingsViewModel.ConnectionConfig(DevicesConfig.ScaleWithLable.Connection.LanPort, (ComPort)null, ConnectionSettingsViewModel.PortsConfig.OnlyLan);
            new FrmConnectionSettings().ShowConfig(conf);
            return true;
        }

        /// <summary>
        /// With onlyDriverLoad true, this only checks that the driver object can be created and
        /// opens no connection.
        /// </summary>
        public bool Connect(bool onlyDriverLoad = false)
        {
            try
            {
                Driver = Functions.CreateObject("DigiSM.Scale");

                if (Driver == null)
                {
                    return false;
                }

                if (onlyDriverLoad)
                {
                    return true;
                }

                Driver.RaiseException = false;
                Driver.ScaleIP = DevicesConfig.ScaleWithLable.Connection.LanPort.UrlAddress;
                Driver.ScalePort = DevicesConfig.ScaleWithLable.Connection.LanPort.PortNumber;
                Driver.ScaleTimeOut = 15;
                Driver.OpenConnect();

                LogHelper.Debug($@"ResultCode: " + Driver.ResultCode);
                LogHelper.Debug($@"ResultDescription= " + Driver.ResultDescription);

                return Driver.ResultCode == 0;
            }
            catch (Exception e)
            {
                LogHelper.Error(e, @"Ошибка при установке соединения с весами спечатью Digi");
                return false;
            }
        }

        public bool Disconnect()
        {
            try
            {
                // If no driver was ever loaded, there is nothing to close, so this counts as
                // success.
                if (Driver == null)
                {
                    return true;
                }

                Driver.CloseConnect();

                return Driver.ResultCode == 0;
            }
            catch (Exception e)
            {
                LogHelper.Error(e, @"Ошибка при закрытии соединения с весами спечатью Digi");
                return false;
            }
        }

        /// <summary>
        /// Returns how many goods the scale accepted. A failed item is logged and skipped, so the
        /// loop goes on, and an empty list returns 0.
        /// </summary>
        public int SendGood(List<GoodForWith> goods)
        {
            var goodSendCount = 0;
            // Only the first weight-goods prefix from the barcode scanner config is sent as the
            // group code, and only if one exists.
            var groupCodes = DevicesConfig.BarcodeScanner.Prefixes.WeightGoods.Split(GlobalDictionaries.SplitArr);
            foreach (var good in goods)
            {
                Driver.PLUType = 0;
                Driver.PLUNo = good.Plu;
                // Names longer than 400 characters are cut to their first 400.
                Driver.PLUName = good.Name.Length > 400 ? good.Name.Remove(400) : good.Name;
                // The price goes in hundredths and is truncated toward zero, so 12.345 becomes
                // 1234.
                Driver.UnitPrice = (int)(good.Price * 100);
                if (groupCodes.Any())
                {
                    Driver.GroupCode = groupCodes.First();
                }
                Driver.SendPLU();

                if (Driver.ResultCode == 0)
                {
                    goodSendCount++;
                }
                else
                {
                    LogHelper.Debug(@"Ошибка загрузки товара: " + Driver.ResultCode);
                    LogHelper.Debug(Driver.ResultDescription);
                }
            }

            return goodSendCount;
        }
    }
}
