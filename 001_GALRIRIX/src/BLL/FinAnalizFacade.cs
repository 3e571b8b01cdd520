/*
 * Reads and updates financial analyses in PostgreSQL through Npgsql. Each public method opens its
 * own connection from the stored connection string and disposes it, so calls share nothing but
 * that string. Get and the list method run the shared SelectSql and map rows with Read; GetPeriods
 * loads the statement rows of an analysis already read, and Save writes the editable columns and
 * the report JSON back to its row.
 */
using System;
using System.Collections.Generic;
using System.Data;
using Npgsql;

namespace GALRIRIX.BLL
{
    /// <summary>
    /// Reads and saves financial analyses: the Finanaliz row (with its report JSON in bankrupsy_json),
    /// the debtor of its procedure and the Finanaliz_data_nb statement rows.
    /// </summary>
    public class FinAnalizFacade
    {
        private readonly string _connectionString;

        public FinAnalizFacade(string connectionString)
        {
            _connectionString = connectionString;
        }

        /// <summary>
        /// The connection is already open when returned; the caller owns it and closes it with
        /// using.
        /// </summary>
        private NpgsqlConnection Open()
        {
            var conn = new NpgsqlConnection(_connectionString);
            conn.Open();
            return conn;
        }

        /// <summary>
        /// Column indexes follow the select list of SelectSql, so the two must change together. A
        /// NULL step becomes 0 and NULL dates DateTime.MinValue; the LEFT JOINs give null debtor
        /// fields when the analysis has no procedure or debtor, but Deptor itself is never null.
        /// </summary>
        private static CFinAnalysis Read(IDataRecord r) => new CFinAnalysis
        {
            Id = r.GetGuid(0),
            Name = r[1] as string,
            Step = r.IsDBNull(2) ? 0 : Convert.ToInt32(r[2]),
            StartDate = r.IsDBNull(3) ? DateTime.MinValue : r.GetDateTime(3),
            EndDate = r.IsDBNull(4) ? DateTime.MinValue : r.GetDateTime(4),
            BankrupsyJson = r[5] as string,
            Deptor = new CDeptor { Name = r[6] as string, INN = r[7] as string, FmtRegAddress = r[8] as string, ZKPO = r[9] as string }
        };

        private const string SelectSql = "SELECT f.finanaliz_id, f.\"name\", f.step, f.date_start, f.date_finish, f.bankrupsy_json, d.name, d.inn, d.a_address, d.okpo " +
            "FROM Finanaliz f LEFT JOIN ManagerProcedure m ON m.manproc_id = f.manproc_id LEFT JOIN Deptor d ON d.deptor_id = m.deptor_id ";

        /// <summary>
        /// Returns null when no row has the id.
        /// </summary>
        public CFinAnalysis Get(Guid id)
        {
            using (var conn = Open())
            using (var cmd = new NpgsqlCommand(SelectSql + "WHERE f.finanaliz_id = @id", conn))
            {
                cmd.Parameters.AddWithValue("id", id);
                using (var r = cmd.ExecuteReader())
                    return r.Read() ? Read(r) : null;
            }
        }

        public IList<CFinAnalysis> GetFinAnalysisForPFinAnalysisList()
        {
            var list = new List<CFinAnalysis>();
            // The newest analyses come first, by date_created.
            using (var conn = Open())
            using (var cmd = new NpgsqlCommand(SelectSql + "ORDER BY f.date_created DESC", conn))
            using (var r = cmd.ExecuteReader())
                while (r.Read()) list.Add(Read(r));
            return list;
        }

        /// <summary>One period per Finanaliz_data_nb row, by date; NULL cells are left out of FactorValues.</summary>
        public IList<CPeriod> GetPeriods(CFinAnalysis fa)
        {
            // One array builds both the column list and the reader mapping, so reader column i+1
            // always holds codes[i] whatever order GetValues gives; for example, codes[0] is
            // _1100_NonCurrentAssets, selected as b1100 at reader index 1, right after date_pick.
            var codes = (FCode[])Enum.GetValues(typeof(FCode));
            var cols = string.Join(", ", Array.ConvertAll(codes, c => "b" + (int)c));
            var list = new List<CPeriod>();
            using (var conn = Open())
            using (var cmd = new NpgsqlCommand("SELECT date_pick, " + cols + " FROM Finanaliz_data_nb WHERE finanaliz_id = @id ORDER BY date_pick", conn))
            {
                cmd.Parameters.AddWithValue("id", fa.Id);
                using (var r = cmd.ExecuteReader())
                    while (r.Read())
                    {
                        // Every period takes the analysis's step, which picks its title format and
                        // the quarter check.
                        var p = new CPeriod(r.GetDateTime(0), fa.Step);
                        for (var i = 0; i < codes.Length; i++)
                            if (!r.IsDBNull(i + 1))
                                p.FactorValues[codes[i]] = new CFactorValue { Value = Convert.ToDecimal(r[i + 1]) };
                        list.Add(p);
                    }
            }
            return list;
        }

        public void Save(CFinAnalysis fa)
        {
            using (var conn = Open())
            using (var cmd = new NpgsqlCommand("UPDATE Finanaliz SET \"name\" = @name, step = @step, date_start = @start, date_finish = @finish, bankrupsy_json = @json WHERE finanaliz_id = @id", conn))
            {
                cmd.Parameters.AddWithValue("name", (object)fa.Name ?? DBNull.Value);
                cmd.Parameters.AddWithValue("step", fa.Step);
                cmd.Parameters.AddWithValue("start", fa.StartDate);
                cmd.Parameters.AddWithValue("finish", fa.EndDate);
                cmd.Parameters.AddWithValue("json", (object)fa.BankrupsyJson ?? DBNull.Value);
                cmd.Parameters.AddWithValue("id", fa.Id);
                // Zero rows means the id is not in Finanaliz; the update never inserts, so the row
                // must already exist.
                if (cmd.ExecuteNonQuery() != 1)
                    throw new InvalidOperationException("Финансовый анализ не найден: " + fa.Id);
            }
        }
    }
}
