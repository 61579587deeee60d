using System;
using System.Linq;
using System.Collections;
using System.Runtime.InteropServices;
using HSVSESSIONLib;
using HSXSERVERLib;
using HSXCLIENTLib;
using HSVMETADATALib;
using HSVDATALib;
using System.IO;
using System.Windows.Forms;

namespace GetStart_C_Sharp
{
    /// <summary>
    /// Every field is static, so each new Samples() shares the credentials, open session and member
    /// ids set through earlier instances. The forms rely on this by creating a fresh instance for
    /// each action.
    /// </summary>
    class Samples
    {
        private static string _sDomain;
        private static string _sPwd;
        private static string _sUser;

        #region global variables used to hold members of interest

        /// <summary>
        /// Set by openApp and released only by closeApp. Every method that reads _oHsvSession needs
        /// openApp to have run first.
        /// </summary>
        static HsvSession _oHsvSession = null;
        static HsxServer _oHsxServer = null;
        
        /// <summary>
        /// Member ids filled by getMembersFromFile. A dimension missing from members.txt keeps the
        /// int default of 0.
        /// </summary>
        static int _nScenario;
        static int _nView;
        static int _nPeriod;
        static int _nYear;
        static int _nEntity;
        static int _nParent;
        static int _nValue;
        static int _nIcp;
        public static int _nCustom1;
        public static int _nCustom2;
        public static int _nCustom3;
        public static int _nCustom4;
        #endregion


        #region The GUI to get user name/password password and select a cluster/app

        /// <summary>
        /// This method gets the user name / password and domain values
        /// </summary>
        /// <param name="sDomn"></param>
        /// <param name="sUsername"></param>
        /// <param name="sPassword"></param>
        public Samples(string sDomn, string sUsername, string sPassword)
        {
            // These are static fields, so a later call to this constructor replaces the logon
            // values for every instance.
            _sDomain = sDomn;
            _sPwd = sPassword;
            _sUser = sUsername;
        }


        /// <summary>
        /// This is the default constructor
        /// </summary>
        public Samples()
        {

        }

        /// <summary>
        /// This method gets the cluster names
        /// </summary>
        /// <returns></returns>
        public object getClusterNames()
        {
            HsxClient oClient = null;
            try
            {
                // The names come back untyped, and callers cast them to Array.
                oClient = new HsxClientClass();
                return oClient.EnumRegisteredClusterNames();
            }
            finally
            {
                //Ensure COM object reference is released.
                ReleaseHelper(oClient);
            }
        }


        /// <summary>
        /// This method gets the application names on a given cluster
        /// </summary>
        /// <param name="sServer"></param>
        /// <returns></returns>
        public object getAppNames(string sServer)
        {
            HsxClient oClient = null;
            HsxServer oServer = null;
            object vDataSourcesName;
            object vDataSourcesNamesLong;
            object vDataSourcesRelDBProvider;
            object vDataSourcesServers;

            try
            {
                oClient = new HsxClientClass();
                oServer = (HsxServer)(oClient.GetServerOnCluster(sServer));
                // Only the long names are returned. The other enumerated values are discarded.
                oServer.EnumDataSources(out vDataSourcesName, out vDataSourcesNamesLong, out vDataSourcesRelDBProvider, out vDataSourcesServers);

                return vDataSourcesNamesLong;
            }

            finally
            {   //  Ensure COM object reference is released.
                // Released in the reverse order of creation.
                ReleaseHelper(oServer);
                ReleaseHelper(oClient);
            }
        }


        /// <summary>
        /// This method opens an application on a given cluster with a given user.  
        /// The user is set in the GUI.
        /// </summary>
        /// <param name="sCluster"></param>
        /// <param name="sApp"></param>
        public void openApp(string sCluster, string sApp)
        {
            HsxClient oClient = null;
            object vHsxServer = null;
            object vHsvSession = null;

            try
            {
                oClient = new HsxClientClass();
                oClient.SetLogonInfoSSO(_sDomain, _sUser, "", _sPwd);
                oClient.OpenApplication(sCluster, "Financial Management", sApp, out vHsxServer, out vHsvSession);

                // The cast objects are kept in static fields beyond this call and are not released
                // in finally. closeApp releases them.
                _oHsvSession = (HsvSession)vHsvSession;
                _oHsxServer = (HsxServer)vHsxServer;

            }
            finally
            {   //  Ensure COM object reference is released.
                ReleaseHelper(oClient);
                // This clears only the local object references. The static fields still hold the
                // session and server.
                vHsvSession = null;
                vHsxServer = null;
            }
        }
        #endregion


        #region methods to get member id based on the member label

        /// <summary>
        /// This method returns an integer that corresponds to the member id of the given label.
        /// The ID is used many places in the Data and Metadata objects.
        /// </summary>
        /// <param name="shDimId"></param>
        /// <param name="sLabel"></param>
        /// <returns></returns>
        public int getMemberId(short shDimId, string sLabel)
        {
            // Dimension ids as this file uses them: 0 Scenario, 1 Year, 2 Period, 3 View, 4 Entity
            // and Parent, 5 Value, 6 Account, 7 Intercompany, 8 to 11 Custom1 to Custom4.
            HsvMetadata oMetadata = null;
            IHsvTreeInfo oTreeInfo = null;

            try
            {
                // Needs an open session from openApp, otherwise _oHsvSession is null and this
                // throws.
                oMetadata = (HsvMetadata)_oHsvSession.Metadata;
                oTreeInfo = (IHsvTreeInfo)(oMetadata.get_Dimension(shDimId));
                return oTreeInfo.GetItemID(sLabel);
            }
            finally
            {   //  Ensure COM object reference is released.
                // The metadata wrapper is released on every call, so each lookup fetches it again
                // from the session.
                ReleaseHelper(oMetadata);
                ReleaseHelper(oTreeInfo);
            }
        }

        /// <summary>
        /// This method gets all the accounts based on the account type passed in
        /// </summary>
        /// <param name="iTypeToUse"></param>
        /// <returns></returns>
        /// 
        public string[] GetAccountsToUse(int iTypeToUse)
        {
            // The custom filter reads _nCustom1 to _nCustom4, so getMembersFromFile must run
            // before this. Callers pass 1 for expense and 0 for revenue. Returns an empty array
            // when nothing matches.
            HsvMetadata oMetadata = null;
            IHsvTreeInfo oTreeInfo = null;
            HsvAccounts oAccounts = null;
            object vBaseMembers;
            short shType;
            bool bUsesLineItems, bCust1, bCust2, bCust3, bCust4;
            string sLabel;
            
            ArrayList resultModel = new ArrayList();

            try
            {
                oMetadata = (HsvMetadata)_oHsvSession.Metadata;
                // The same Accounts dimension is read through two interfaces: tree info for ids
                // and labels, HsvAccounts for account attributes.
                oTreeInfo = (IHsvTreeInfo)(oMetadata.Accounts);
                oAccounts = (HsvAccounts)(oMetadata.Accounts);

                //  Get all accounts
                oTreeInfo.EnumBaseMemberIDs(-1, true, out vBaseMembers);
                // The array from COM may not start at 0, so the loop uses its own bounds.
                Array vIds = (Array)vBaseMembers;

                for (int i = vIds.GetLowerBound(0); i <= vIds.GetUpperBound(0); i++)
                {
                    int memberId = (int)(vIds.GetValue(i));

                    //  Don't bother with accounts that use line items.
                    oAccounts.UsesLineItems(memberId, out bUsesLineItems);
                    if (!bUsesLineItems)
                    {
                        //  Only concerned with accounts have all custom dimensions used.
                        oMetadata.IsCustomMemberValidForAccount(8, _nCustom1, memberId, out bCust1);
                        oMetadata.IsCustomMemberValidForAccount(9, _nCustom2, memberId, out bCust2);
                        oMetadata.IsCustomMemberValidForAccount(10, _nCustom3, memberId, out bCust3);
                        oMetadata.IsCustomMemberValidForAccount(11, _nCustom4, memberId, out bCust4);

                        if (bCust1 && bCust2 && bCust3 && bCust4)
                        {
                            //  Get type and load the suitable ones.
                            oAccounts.GetAccountType(memberId, out shType);
                            if (shType == iTypeToUse)
                            {
                                oTreeInfo.GetLabel(memberId, out sLabel);
                                resultModel.Add(sLabel);
                            }
                        }
                    }
                }

                // Converts to a typed string array. It is empty, not null, when no account
                // matched.
                return (string[])resultModel.ToArray(typeof(string));
            }
            finally
            {   //  Ensure COM object reference is released.
                ReleaseHelper(oTreeInfo);
                ReleaseHelper(oMetadata);
                ReleaseHelper(oAccounts);
            }
        }
        #endregion


        #region methods to get and set cell data



        /// <summary>
        /// This method takes in an account name and returns the data at the intersection
        /// of that account AND the members that were selected at the MSN intersection using
        /// the GetMembersFromFile method.
        /// </summary>
        /// <param name="sAcct"></param>
        /// <returns></returns>
        public string GetCellData(string sAcct)
        {
            // The cell is the account plus the member ids held in the static fields. Only the text
            // is returned; nStatus is not passed on.
            string sData;
            int nStatus;

            HsvData oData = null;

            try
            {
                oData = (HsvData)_oHsvSession.Data;
                // 6 is the Account dimension id.
                int nAcct = getMemberId(6, sAcct);

                //get the value you are after
                oData.GetTextCell(_nScenario, _nYear, _nPeriod, _nView, _nEntity, _nParent,
                                _nValue, nAcct, _nIcp, _nCustom1, _nCustom2, _nCustom3,
                                _nCustom4, 9999, 9999, out sData, out nStatus);
                return (sData);
            }

            finally
            { // Ensure COM object reference is released.
                ReleaseHelper(oData);

            }

        }

        /// <summary>
        /// This method taskes in an account name and the value to set.  It then sets this
        /// data at the intersection of the account and the members that were selected using
        /// the GetMembersFromFile method.
        /// </summary>
        /// <param name="sData"></param>
        /// <param name="sAcct"></param>
        /// <returns></returns>
        public string SetCellData(String sData, String sAcct)
        {
            // Writes and then reads the same intersection, so the returned text is what the server
            // holds after the write, which may differ from sData.
            string sCellOfInterest;
            int nAcct, nStatus;

            HsvData oData = null;

            try
            {

                oData = (HsvData)_oHsvSession.Data;
                nAcct = getMemberId(6, sAcct);

                //set value
                oData.SetTextCell(_nScenario, _nYear, _nPeriod, _nView, _nEntity, _nParent,
                            _nValue, nAcct, _nIcp, _nCustom1, _nCustom2, _nCustom3, _nCustom4, 9999, sData);

                //get the value you just set to show that it was truly set.
                oData.GetTextCell(_nScenario, _nYear, _nPeriod, _nView, _nEntity, _nParent,
                            _nValue, nAcct, _nIcp, _nCustom1, _nCustom2, _nCustom3, _nCustom4, 9999, 9999, out sCellOfInterest, out nStatus);

                return (sCellOfInterest);
            }


            finally
            {   // Ensure COM object references are released.
                ReleaseHelper(oData);

            }
        }


        /// <summary>
        /// This method takes in members and gets their id from the backend.
        /// This is used later to identify the cell to grab data for.
        /// </summary>
        public void getMembersFromFile()
        {
            // Each line is "Dimension,Label", read from the application's startup folder. Both
            // parts are trimmed, and anything after a second comma is ignored. If a dimension
            // repeats, the later line wins.
            string fileName = "members.txt";
            string path;
            path = global::System.Windows.Forms.Application.StartupPath + @"\";

            FileInfo fileLocation = new FileInfo(path + fileName);
            // Throws if members.txt is absent from the startup folder.
            StreamReader sr = fileLocation.OpenText();


            string sLine;
            // The file is closed however the loop ends, an exception included.
            using (sr)
            do
            {
                sLine = sr.ReadLine();
                if (sLine == null)
                    break;

                //get dimension name and member label separated with ','
                string[] dimAndMem;
                // A known dimension name with no comma throws when dimAndMem[1] is read.
                dimAndMem = sLine.Split(',');

                // The dimension names must match exactly, including case.
                switch (dimAndMem[0].Trim())
                {
                    case "Scenario":
                        string label = dimAndMem[1].Trim();
                        _nScenario = getMemberId(0, label);
                        break;

                    case "View":
                        string view = dimAndMem[1].Trim();
                        _nView = getMemberId(3, view);
                        break;

                    case "Year":
                        string year = dimAndMem[1].Trim();
                        _nYear = getMemberId(1, year);
                        break;

                    case "Period":
                        string period = dimAndMem[1].Trim();
                        _nPeriod = getMemberId(2, period);
                        break;

                    case "Entity":
                        string entity = dimAndMem[1].Trim();
                        _nEntity = getMemberId(4, entity);
                        break;

                    // Parent is looked up in the Entity dimension (4).
                    case "Parent":
                        string parent = dimAndMem[1].Trim();
                        _nParent = getMemberId(4, parent);
                        break;

                    case "Value":
                        string value = dimAndMem[1].Trim();
                        _nValue = getMemberId(5, value);
                        break;

                    case "Intercompany":
                        string icp = dimAndMem[1].Trim();
                        _nIcp = getMemberId(7, icp);
                        break;

                    case "Custom1":
                        string cust1 = dimAndMem[1].Trim();
                        _nCustom1 = getMemberId(8, cust1);
                        break;

                    case "Custom2":
                        string cust2 = dimAndMem[1].Trim();
                        _nCustom2 = getMemberId(9, cust2);
                        break;

                    case "Custom3":
                        string cust3 = dimAndMem[1].Trim();
                        _nCustom3 = getMemberId(10, cust3);
                        break;

                    case "Custom4":
                        string cust4 = dimAndMem[1].Trim();
                        _nCustom4 = getMemberId(11, cust4);
                        break;

                    default:
                        MessageBox.Show("Exiting program: members.txt contains invalid data.");
                        Application.Exit();
                        break;

                }
            }
            while (sLine != null);
        }
        #endregion

        /// <summary>
        /// This is an internal method used for releasing resources.
        /// </summary>
        /// <param name="obj"></param>
        static void ReleaseHelper(object obj)
        {
            // Nulling obj clears only this parameter. Callers' variables still point to the
            // released wrapper and must not be used afterwards.
            // Only a COM object has a reference count to release.
            if (obj != null && Marshal.IsComObject(obj))
            {
                Marshal.ReleaseComObject(obj);
                obj = null;
            }
        }

        /// <summary>
        /// This method closes an open application
        /// </summary>
        public void closeApp()
        {
            // Each field is nulled after release, so a second call does nothing. Any later data or
            // metadata call needs openApp again.
            if (_oHsvSession != null)
            {
                Marshal.ReleaseComObject(_oHsvSession);
                _oHsvSession = null;
            }
            if (_oHsxServer != null)
            {
                Marshal.ReleaseComObject(_oHsxServer);
                _oHsxServer = null;
            }

        }

        /// <summary>
        /// Default destructor
        /// </summary>
        ~Samples()
        {

        }


    }
}
