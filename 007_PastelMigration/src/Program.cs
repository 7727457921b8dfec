using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Runtime.CompilerServices;

[assembly: InternalsVisibleTo("PastelMigration.Tests")]

namespace PastelMigration
{
    /// <summary>
    /// PastelMigration.exe [data path [company query]]: lists the companies of the data path's
    /// Company.ini (the default data path when none is given; a given one ends in a separator, as
    /// the default does) and, given a company and a query, prints the query's rows from that
    /// company's data.
    /// </summary>
    internal static class Program
    {
        private static int Main(string[] args)
        {
            clsPastelBLL objPastel = new clsPastelBLL();
            string strDataPath = args.Length > 0 ? args[0] : objPastel.GetPastelDataPath();
            IList<clsCompanyINIDetail> lstCompanies = new List<clsCompanyINIDetail>();

            if (!objPastel.ValidateINIFile(strDataPath + "\\Company.ini"))
            {
                Console.Error.WriteLine("No companies in " + strDataPath + "\\Company.ini");
                return 1;
            }
            objPastel.GetPastelCompanies(ref lstCompanies, strDataPath);
            foreach (clsCompanyINIDetail objCompany in lstCompanies)
            {
                Console.WriteLine(objCompany.CompanyName + "\t" + objCompany.CompanyDataLocation);
            }
            if (args.Length < 3)
            {
                return 0;
            }

            clsCompanyINIDetail objChosen = lstCompanies.FirstOrDefault(c => c.CompanyName.Equals(args[1], StringComparison.OrdinalIgnoreCase));
            if (objChosen == null)
            {
                Console.Error.WriteLine("No company " + args[1]);
                return 1;
            }
            DataTable dtRows = new DataTable();
            try
            {
                new clsPastelBLL(objChosen.CompanyDataLocation).GetDynamicSQL(ref dtRows, args[2]);
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine(ex.Message);
                return 1;
            }
            Console.WriteLine();
            Console.WriteLine(string.Join("\t", dtRows.Columns.Cast<DataColumn>().Select(c => c.ColumnName)));
            foreach (DataRow drRow in dtRows.Rows)
            {
                Console.WriteLine(string.Join("\t", drRow.ItemArray.Select(v => Convert.ToString(v))));
            }
            return 0;
        }
    }
}
