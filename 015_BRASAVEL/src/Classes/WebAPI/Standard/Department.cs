/*
 * Carries one department's data as public get/set properties over private fields, with no checks
 * or logic. It holds two separate department keys, lngPKDepartment and lngWPKDepartment, plus a
 * company key. None of them is derived from another, so callers must set each one they rely on.
 */
namespace BRASAVEL.Classes.WebAPI.Standard
{
    public class Department
    {
        /// <summary>
        /// Row state and sync state are stored as plain ints; no allowed range is enforced here.
        /// </summary>
        private int m_lngenmRowState;
        private int m_lngenmRowSyncState;
        private int m_lngPKDepartment;                   // see: PK field
        private int m_lngWFKCompany;
        private int m_lngWPKDepartment;
        private string m_strDepartmentGLCode;            // nullable
        private string m_strDepartmentName;              // nullable
        private string m_strShortCode;                   // nullable
 
        public int lngenmRowState
        {
            get { return this.m_lngenmRowState; }
            set { this.m_lngenmRowState = value; }
        }
        public int lngenmRowSyncState
        {
            get { return this.m_lngenmRowSyncState; }
            set { this.m_lngenmRowSyncState = value; }
        }
        public int lngPKDepartment
        {
            get { return this.m_lngPKDepartment; }
            set { this.m_lngPKDepartment = value; }
        }
        public int lngWFKCompany
        {
            get { return this.m_lngWFKCompany; }
            set { this.m_lngWFKCompany = value; }
        }
        public int lngWPKDepartment
        {
            get { return this.m_lngWPKDepartment; }
            set { this.m_lngWPKDepartment = value; }
        }
        public string strDepartmentGLCode
        {
            get { return this.m_strDepartmentGLCode; }
            set { this.m_strDepartmentGLCode = value; }
        }
        public string strDepartmentName
        {
            get { return this.m_strDepartmentName; }
            set { this.m_strDepartmentName = value; }
        }
        public string strShortCode
        {
            get { return this.m_strShortCode; }
            set { this.m_strShortCode = value; }
        }

        /// <summary>
        /// Leaves all four ints at 0 and the GL code, name and short code null until they are
        /// assigned.
        /// </summary>
        public Department()
        {
       }
    }
}
