/*
 * Serves as the object that page script calls into to load a counterparty's data and edit one
 * shared model. All of its state is static: Counterparty, the Statuses message map and the flags
 * are shared by every instance and exposed through static members. StartCreationProcess loads
 * balances and objects for the given inn into Counterparty, raising static events around the load.
 * The other methods let the page set properties by name, replace the model from JSON while keeping
 * the loaded lists, serialize the model back and pass requests to a facade.
 */
using System;
using log4net;
using GALRIRIX.BLL;
using GALRIRIX.FA.Interop.Services.Loaders;
using GALRIRIX.FA.Interop.Services.Master.Models;
using GALRIRIX.FA.Interop.Services.Rosstat;
using GALRIRIX.Interop.Loaders;
using System.Web.Script.Serialization;
using Interopt.Services.Interfaces;
using System.Runtime.InteropServices;
using System.Collections.Generic;

namespace Interopt.Services.Master
{
    public class ProcessEventArgs
    {
        public string Name { get; set; }
        public string Status { get; set; }
    }

    public class RosstatBalancesFindedEventArgs
    {
        public List<BalancesByDateModel> BalancesByDate { get; set; }

        public RosstatBalancesFindedEventArgs(List<BalancesByDateModel> balancesByDate)
        {
            BalancesByDate = balancesByDate;
        }
        
    }

    public class ObjectImportEventsArgs
    {
        public List<MassObjectModel> GartaroObjects { get; set; }

        public ObjectImportEventsArgs(List<MassObjectModel> gartaroObjects)
        {
            GartaroObjects = gartaroObjects;
        }
        
    }
    
    
    //интерфейсный объект для взаимодействия JS c C#
    [ComVisible(true)]
    public class MasterScriptingContext : IObfuscate
    {
        public delegate void DataFeedHasStarted(object sender, ProcessEventArgs args);
        public delegate void DataFeedHasCompleeted(object sender, ProcessEventArgs args);
        public delegate void MassObjectsHasImported(object sender, ObjectImportEventsArgs args);
        public delegate void RosstatBalancesFinded(object sender, RosstatBalancesFindedEventArgs args);

        /// <summary>
        /// Senders passed to these events are Type objects, not instances, and ProcessEventArgs is
        /// raised with Name and Status left unset.
        /// </summary>
        public static event DataFeedHasStarted OnDataFeedProcessStartedEvent;
        public static event MassObjectsHasImported OnGartaroObjecthasImportedEvent;
        public static event RosstatBalancesFinded OnRosstatBalancesFindedEvent;
        public static event DataFeedHasCompleeted OnDataFeedHasCompleeted;

        private static ILog _log = LogManager.GetLogger(typeof(MasterScriptingContext));

        /// <summary>
        /// Holds one message per source key. FillMessagesDict overwrites, so a later message under
        /// the same key replaces the earlier one.
        /// </summary>
        private static Dictionary<string, LoaderMessage> _messagesDictionary =
            new Dictionary<string, LoaderMessage>();
        
        public static Dictionary<string, LoaderMessage> Statuses
        {
            get { return _messagesDictionary; }
            set { _messagesDictionary = value; }
        }
        
        /// <summary>
        /// StartCreationProcess sets this to true after the balances load, whether or not any
        /// balances were found.
        /// </summary>
        public static bool IsNeedShowFormImportBalances = false;

        private static CounterpartyModel counterparty = new CounterpartyModel();

        public static CounterpartyModel Counterparty
        {
            get => counterparty;
            set => counterparty = value;
        }

        public static bool IsApplicationValid { get; set; }
        public string StartCreationProcess(string inn)
        {
            _log.Info("Начался процесс анализа данных");

			// Raising MaxJsonLength to int.MaxValue keeps large models from being rejected by the
			// serializer's length limit.
			JavaScriptSerializer js = new JavaScriptSerializer { MaxJsonLength = int.MaxValue };
            
            FillMessagesDict("Пробили", new LoaderMessage()
            {
                Title = "Найдены данные по должнику",
                Date = "",
                Description = "(поиск по «Пробили.ру»)",
            });

            OnDataFeedProcessStartedEvent?.Invoke(typeof(MasterScriptingContext), new ProcessEventArgs());
            
            var rosstatLoader = new RosstatLoader();
            
            var амаLoader = new GartaroLoader();

           
            // The loaded list becomes Counterparty.BalancesByDate even when it is empty.
            var balancesByDate = rosstatLoader.getLoadedItems(inn);
            Counterparty.BalancesByDate = balancesByDate;
            if (balancesByDate.Count > 0)
            {
                OnRosstatBalancesFindedEvent?.Invoke(typeof(RosstatLoader), new RosstatBalancesFindedEventArgs(balancesByDate));
                // Each message is written under the same key, so only the last remains; three
                // messages leave the third.
                rosstatLoader.Messages.ForEach(mess => FillMessagesDict("Росстат", mess));
            }
           
            IsNeedShowFormImportBalances = true;
            var gartaroItems = амаLoader.getLoadedItems(inn);
            Counterparty.GartaroObjects = gartaroItems;
            
            // The objects event fires and statuses are recorded only when the loader reports
            // messages.
            if (амаLoader.isMessageExists)
            {
                OnGartaroObjecthasImportedEvent?.Invoke(typeof(GartaroLoader), new ObjectImportEventsArgs(gartaroItems));
                амаLoader.Messages.ForEach(mess =>
                {
                    FillMessagesDict("Объекты км", mess);
                });
            }
            
           
            OnDataFeedHasCompleeted?.Invoke(typeof(MasterScriptingContext), new ProcessEventArgs());

            _log.Info("Завершен процесс анализа данных");
            
            if(balancesByDate.Count > 0)
            {
                // Only the last entry of the list is returned as JSON. With no balances, the page
                // gets an empty string.
                return js.Serialize(balancesByDate[balancesByDate.Count - 1]);
            }
            return string.Empty;
        }
        
        private static void FillMessagesDict(string key, LoaderMessage mess)
        {
            if (!_messagesDictionary.ContainsKey(key))
                _messagesDictionary.Add(key, mess);
            else
                _messagesDictionary[key] = mess;
        }
        
        public void saveFieldAsPackageByPropExternal(string newValue, string prop)
        {  
            // An unknown property name gives a null pInfo, and SetValue then throws inside the
            // try. That case and a non-string property type are both caught and only logged.
            var pInfo = Counterparty.GetType().GetProperty(prop);

            try
            {
                pInfo.SetValue(Counterparty, newValue, null);
            }
            catch (Exception e)
            {
                _log.Error(e.Message);
            }
        }
         public void updateFieldFromForm(string neValue, string prop)
        {  
            var pInfo = Counterparty.GetType().GetProperty(prop);
            // This facade call sits outside the try, so its exceptions reach the caller and the
            // property is not set.
            Home.Instance.FinAnalizFacade.GetFinAnalysisForPFinAnalysisList();
            try
            {
                pInfo.SetValue(Counterparty, neValue, null);
            }
            catch (Exception e)
            {
                _log.Error(e.Message);
            }
        }

        public void UpdateCurrentCounterparyPackage(string jsonCounterparty)
        {
            var currentCounterparty = Counterparty;
            // Deserialization runs before Counterparty is replaced, so bad JSON throws and leaves
            // the current model unchanged. The new model then gets the previously loaded balances
            // and objects back, so JSON from the page cannot replace them.
            var updatedCounterparty = getCounterpartyFromExternalJson(jsonCounterparty);
            Home.Instance.FinAnalizFacade.GetFinAnalysisForPFinAnalysisList();
            Counterparty = updatedCounterparty;
            Counterparty.BalancesByDate = currentCounterparty.BalancesByDate;
            Counterparty.GartaroObjects = currentCounterparty.GartaroObjects;
        }
        
        private CounterpartyModel getCounterpartyFromExternalJson(string jsonCounterparty)
        {
            JavaScriptSerializer js = new JavaScriptSerializer { MaxJsonLength = int.MaxValue };
            return js.Deserialize<CounterpartyModel>(jsonCounterparty);
        }

        public string getModelForApplication()
        {
            JavaScriptSerializer js = new JavaScriptSerializer { MaxJsonLength = int.MaxValue };
            return js.Serialize(Counterparty);
        }

        public void setApplicationState(bool state)
        {
            IsApplicationValid = state;
        }

        /// <summary>
        /// Any exception from the facade is logged at info level, and an empty string is returned
        /// in place of a result.
        /// </summary>
        public string makeRequestExternal(string type, string parameters)
        {
            var result = string.Empty;
            try
            {
                result = Home.Instance.RequestsFacade.GetRequestByType(type, parameters);
            }
            catch (Exception e)
            {

                _log.InfoFormat("{0}", e.Message);
            }

            return result;
        }
    }
}
