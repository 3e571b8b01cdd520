using System.Collections.Generic;

namespace GALRIRIX.FA.Interop.Services.Master.Models
{
    /// <summary>A status line the master shows: what was found, when and where from.</summary>
    public class LoaderMessage
    {
        public string Title { get; set; }
        public string Date { get; set; }
        public string Description { get; set; }
    }

    /// <summary>One statement date from Rosstat: form line code → value.</summary>
    public class BalancesByDateModel
    {
        public string Date { get; set; }
        public Dictionary<string, decimal> Values { get; set; }
    }

    /// <summary>An object (company or property) tied to the debtor, from the counterparty loader.</summary>
    public class MassObjectModel
    {
        public string Name { get; set; }
        public string Inn { get; set; }
        public string Ogrn { get; set; }
        public string Address { get; set; }
        public string Relation { get; set; }
    }

    /// <summary>The counterparty/application the master page edits; the page sets the strings by name.</summary>
    public class CounterpartyModel
    {
        public string Inn { get; set; }
        public string Name { get; set; }
        public string Ogrn { get; set; }
        public string Address { get; set; }
        public string Okved { get; set; }
        public List<BalancesByDateModel> BalancesByDate { get; set; } = new List<BalancesByDateModel>();
        public List<MassObjectModel> GartaroObjects { get; set; } = new List<MassObjectModel>();
    }
}
