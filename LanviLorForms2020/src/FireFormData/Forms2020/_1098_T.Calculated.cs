/*
 * Builds the combined city, state, ZIP and country lines for the student and for the filer by
 * handing the stored parts to a CityStateZipCountryFormatter, and exposes the empty state filing
 * list.
 */
using System.Collections.Generic;
using FireFormInterfaces.Forms2020;

namespace FireFormData.Forms2020
{
    public partial class _1098_T
    {
        private static readonly string[] StateFiling = new string[0];

        /// <summary>
        /// Each call returns a new list copied from the shared empty array, so a caller can add to
        /// it without affecting other calls.
        /// </summary>
        public List<string> StateFilingList()
        {
            return new List<string>(StateFiling);
        }


        public string  STUDENTS_city_state_country_zip_ 
		{
			get
			{
				CityStateZipCountryFormatter formatter = new CityStateZipCountryFormatter();
				formatter.City = STUDENTS_city_;
				formatter.State = STUDENTS_state_;
				formatter.Zip = STUDENTS_ZIP_;
				formatter.Country = STUDENTS_country_;
			
				return formatter.Format();
			}
		}
        public string  FILERS_city_state_country_zip_ 
		{
			get
			{
				CityStateZipCountryFormatter formatter = new CityStateZipCountryFormatter();
				formatter.City = FILERS_city_;
				formatter.State = FILERS_state_;
				formatter.Zip = FILERS_ZIP_code_;
				formatter.Country = FILERS_country_;
			
				return formatter.Format();
			}
		}


    }
}
