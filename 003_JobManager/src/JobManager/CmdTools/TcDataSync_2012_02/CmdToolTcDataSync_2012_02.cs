using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using VALSALOR.Tools;
using VALSALOR.Tools.CLA;
using VALSALOR.PlmJobManager.JobServer;
using JobManager.CmdTools.Contracts;
using JobManager.CmdTools.Controller;


namespace JobManager.CmdTools.TcDataSync_2012_02 {
  public class CLAs_cls : CLA_Base_cls {
    ICLAGlobal CLAGlobal_Obj;

    public CLAs_cls(CommandLineArguments commandlineArguments, ICLAGlobal claGlobal ) {
      CLAGlobal_Obj = claGlobal;
      object thisObj = this;
      hasAnyValideArguments = VALSALOR.Tools.CLA.Tools.ApplCLAs_Parse(commandlineArguments, ref thisObj);
    }

    string _DataShare_IrList_DPNE;
    [VALSALOR.Tools.CLA.Tools.Param("",
      "-DataShare_IrList_DPNE \"%DataShare_IrList_DPNE%\"",
      @"Reads JobRoot_DP:JobData1ToProcess.xml
#Doc: Creates DataShare input file with list of Item Rev")]
    public string DataShare_IrList_DPNE {
      get { return _DataShare_IrList_DPNE; }
      set { _DataShare_IrList_DPNE = value;
      }
    }

    string _DataShare_Report_DPNE;
    [VALSALOR.Tools.CLA.Tools.Param("",
      "-DataShare_report_DPNE \"%DataShare_report_DPNE%\"",
      @"reads JobRoot_DP:JobData1ToProcess.xml
#Doc: reads DataShare report file
#Doc: evaluates results and saves them into JobRoot_DP:JobData2Result.xml")]
    public string DataShare_Report_DPNE {
      get { return _DataShare_Report_DPNE; }
      set { _DataShare_Report_DPNE = value;
      }
    }


    string _DataSync_ItemList_DPNE;
    [VALSALOR.Tools.CLA.Tools.Param("",
      "-DataSync_ItemLsit_DPNE \"%DataSync_ItemList_DPNE%\"",
      @"reads JobRoot_DP:JobData1ToProcess.xml
#Doc: creates DataShare input file with list of Item Rev")]
    public string DataSync_ItemList_DPNE {
      get { return _DataSync_ItemList_DPNE; }
      set { _DataSync_ItemList_DPNE = value; }
    }

    string _DataSync_Report_DPNE;
    [VALSALOR.Tools.CLA.Tools.Param("",
      "-DataSync_report_DPNE \"%DataSync_report_DPNE%\"",
      @"reads JobRoot_DP:JobData1ToProcess.xml
#Doc: Reads DataSync report file
#Doc: Evaluates results and saves them into JobRoot_DP:JobData2Result.xml")]
    public string DataSync_Report_DPNE {
      get { return _DataSync_Report_DPNE; }
      set {
        _DataSync_Report_DPNE = value;
      }
    }

  }
}

namespace JobManager.CmdTools.TcDataSync_2012_02 {
  public class Main_cls : ICmdTool {
    #region ICmdTool..Members
    CLAs_cls CLAs_Obj;
    ICLAGlobal CLAGlobal_Obj;
    public string VersionStamp { get { return "(V2012-02-24.01/A.Doe)"; } }
    public string CmdToolName { get { return "TcDataSync_2012_02"; } }
    public CLA_Base_cls LocalCLAs { get { return CLAs_Obj; } }
    #endregion ICmdTool..Members


    public Main_cls(CLAs_cls cla, ICLAGlobal claGlobal) {
      CLAs_Obj = cla;
      CLAGlobal_Obj = claGlobal;
    }

    public JF_Return_cls MainExecute() {
      var result = new JF_Return_cls();

      if (System.IO.Directory.Exists(CLAGlobal_Obj.JobRoot_DP)) {

        if (CLAs_Obj.DataShare_IrList_DPNE.Trim() != "")
        { // interpret -DataShare_IrList_DPNE
          var WorkJobObj = new DataSync_cls(CLAGlobal_Obj, VersionStamp);
          return WorkJobObj.DataShare_IrList_DPNE_Create(CLAs_Obj.DataShare_IrList_DPNE);
        }
        if (CLAs_Obj.DataShare_Report_DPNE.Trim() != "") { //  interpret -DataShare_Report_DPNE
          var WorkJobObj = new DataSync_cls(CLAGlobal_Obj, VersionStamp);
          return WorkJobObj.DataShare_Report_DPNE_Create(CLAs_Obj.DataShare_Report_DPNE);
        }
        if (CLAs_Obj.DataSync_ItemList_DPNE.Trim() != "") { //  interpret -DataSync_ItemList_DPNE
          var WorkJobObj = new DataSync_cls(CLAGlobal_Obj, VersionStamp);
          return WorkJobObj.DataSync_ItemList_DPNE_Create(CLAs_Obj.DataSync_ItemList_DPNE);
        }
        if (CLAs_Obj.DataSync_Report_DPNE.Trim() != "") { //  interpret -DataSync_Report_DPNE
          var WorkJobObj = new DataSync_cls(CLAGlobal_Obj, VersionStamp);
          return WorkJobObj.DataSync_Report_DPNE_Create(CLAs_Obj.DataSync_Report_DPNE);
        }
      } else Controller.Tools.PrintMsg(Controller.Tools.PrintType_enum.DoPrint, String.Format(
              "Err:On Action:[{0}] can not find -JobRoot_DP=[{1}]",
              CmdToolName, CLAGlobal_Obj.JobRoot_DP), true); 
      
      result.ErrMsg_enum = JF_ErrHandler_cls.Appl_ErrMsg_Enum.err0001_NotSpec;
      result.ErrMsg = "Err: non valid Option found for: [" + CmdToolName + "]";
      return result;
    }

    public class DataSync_cls {
      public DataSync_cls(ICLAGlobal CLAGlobal_Obj_p, string VersionStamp_p) {
        JobDataObjectsPackage_Obj = new JobDataObjectsPackage_cls();
        Return_Obj = new JF_Return_cls();
        CLAGlobal_Obj = CLAGlobal_Obj_p;
        VersionStamp_lp = VersionStamp_p;
      }
      ICLAGlobal CLAGlobal_Obj;
      public JobDataObjectsPackage_cls JobDataObjectsPackage_Obj { get; set; }
      public JF_Return_cls Return_Obj { get; set; }
      string VersionStamp_lp;

      public void JobDataObjectsPackage_Obj_Read() {
        JobDataObjectsPackage_Obj = JobDataObjectsPackage_cls.ReadFromXml(CLAGlobal_Obj.JobRoot_DP,
          JobDataObjectsPackage_cls.JobDataXmlFileType.JobData1ToProcess_xml); //ReadingFile
      }

      public JF_Return_cls JobDataObjectsPackage_Obj_Write() {
        return JobDataObjectsPackage_Obj.WriteToXml(CLAGlobal_Obj.JobRoot_DP,
          JobDataObjectsPackage_cls.JobDataXmlFileType.JobData2Result_xml);
      }

      public JF_Return_cls DataShare_IrList_DPNE_Create(string DataShare_IrList_DPNE_p) {
        JobDataObjectsPackage_Obj_Read();

        var _FileObj = new VALSALOR.Tools.JF_ToolsFile.JF_FileProcessing_cls(DataShare_IrList_DPNE_p);
        JobManager.CmdTools.Controller.Tools.JobDataObjectsPrint(JobDataObjectsPackage_Obj, 
          "Cr.IR-List for TC.Data_Share", VersionStamp_lp, false);

        Return_Obj = VALSALOR.Tools.JF_ToolsFile.DirCreate(_FileObj.FileDef.File_DP);
        if (Return_Obj.ResultIsEverythingOk) {
          Return_Obj.ResetToDefaultValues();
          foreach (ObjectData_cls item_obj in JobDataObjectsPackage_Obj.ObjectDataSet_Obj.Values) {
            _FileObj.ListOfString_AddString(string.Format("{0}/{1}", item_obj.ObjectIr.ItemName, item_obj.ObjectIr.Rev));


          }
          _FileObj.FileWriteAllText(false);
          Return_Obj = _FileObj.Result;
        }
        return Return_Obj;
      }

      public JF_Return_cls DataSync_ItemList_DPNE_Create(string DataSync_ItemList_DPNE_p) {
        JobDataObjectsPackage_Obj_Read();

        var _FileObj = new VALSALOR.Tools.JF_ToolsFile.JF_FileProcessing_cls(DataSync_ItemList_DPNE_p);
        JobManager.CmdTools.Controller.Tools.JobDataObjectsPrint(JobDataObjectsPackage_Obj,
          "Cr.ItemList for TC.Data_Sync", VersionStamp_lp, false);

        Return_Obj = VALSALOR.Tools.JF_ToolsFile.DirCreate(_FileObj.FileDef.File_DP);
        if (Return_Obj.ResultIsEverythingOk) {
          Return_Obj.ResetToDefaultValues();
          foreach (ObjectData_cls item_obj in JobDataObjectsPackage_Obj.ObjectDataSet_Obj.Values) {
            bool ListIsNew = true;
            foreach (string item_str in _FileObj.ListOfString) {
              if (item_str == item_obj.ObjectIr.ItemName) 
              { ListIsNew = false; break; 
              }
            }
            if (ListIsNew) {
              _FileObj.ListOfString_AddString(string.Format("{0}", item_obj.ObjectIr.ItemName, item_obj.ObjectIr.Rev));
            }
          }
          _FileObj.FileWriteAllText(false);
          Return_Obj = _FileObj.Result;
        }
        return Return_Obj;
      }


      public JF_Return_cls DataShare_Report_DPNE_Create(string DataShare_Report_DPNE_p) {
        VALSALOR.Tools.JF_ToolsFile.JF_FileProcessing_cls _FileObj = new VALSALOR.Tools.JF_ToolsFile.JF_FileProcessing_cls(DataShare_Report_DPNE_p);

        JobDataObjectsPackage_Obj_Read();

        _FileObj.FileReadAllText();
        Return_Obj = _FileObj.Result;
        if (Return_Obj.ResultIsEverythingOk) {
          Return_Obj.ResetToDefaultValues();

          foreach (ObjectData_cls item_obj in JobDataObjectsPackage_Obj.ObjectDataSet_Obj.Values) {
            item_obj.ProcessData_Obj.ProcessResultCode = "1";
            item_obj.ProcessData_Obj.ProcessResultMsg = "Err:Object not listed in:" + _FileObj.FileDef.File_NE;

            foreach (string line_str in _FileObj.ListOfString) {
              var line_up = line_str.Trim().ToUpper();
              if ((line_up + " ").StartsWith(item_obj.ObjectIr.ItemNameRev.ToUpper() + " ")) {
                if (line_up.EndsWith("SUCCESS")) { // OK result
                  item_obj.ProcessData_Obj.ProcessResultCode = "0";
                  item_obj.ProcessData_Obj.ProcessResultMsg = "Sy.OK"; break;
                }
                item_obj.ProcessData_Obj.ProcessResultCode = "2"; // Err result
                item_obj.ProcessData_Obj.ProcessResultMsg = "Err:" +
                  line_str.Substring(item_obj.ObjectIr.ItemNameRev.Length).Trim();
                break; // found a match
              }
            } // end foreach (string line_str in _FileObj.ListOfString)
          }// end foreach (ObjectData_cls item_obj in JobDataObjectsPackage_Obj.ObjectDataSet_Obj.Values) {

          var ProcessStateInterp_Obj = new ProcessStateInterpreted_cls();
          foreach (ObjectData_cls item in JobDataObjectsPackage_Obj.ObjectDataSet_Obj.Values) {
            var item_obj = item;
            item_obj.ObjectDataTableProcStateCol = JobDataObjectsPackage_Obj.JobData_Obj.ProcessProcStateCol;
            item_obj.ObjectProcStateColStatusCur = ProcessStateInterp_Obj.
              ProcessStateInterpreted(ref item_obj, JobDataObjectsPackage_Obj.JobData_Obj);
            item_obj.ProcessData_Obj.ProcessTimeEnd = System.DateTime.Now;
          }

          JobDataObjectsPackage_Obj.JobData_Obj.ProcessEntireTimeEnd = System.DateTime.Now;

          Return_Obj = JobDataObjectsPackage_Obj_Write();
          JobManager.CmdTools.Controller.Tools.JobDataObjectsPrint(JobDataObjectsPackage_Obj,
            "Data_Share Result", VersionStamp_lp, true);

        }
        return Return_Obj;
      }


      public JF_Return_cls DataSync_Report_DPNE_Create(string DataSync_Report_DPNE_p) {
        VALSALOR.Tools.JF_ToolsFile.JF_FileProcessing_cls _FileObj = new VALSALOR.Tools.JF_ToolsFile.JF_FileProcessing_cls(DataSync_Report_DPNE_p);

        JobDataObjectsPackage_Obj_Read();

        _FileObj.FileReadAllText();
        Return_Obj = _FileObj.Result;
        if (Return_Obj.ResultIsEverythingOk) {
          Return_Obj.ResetToDefaultValues();

          string Prefix = "";
          foreach (ObjectData_cls item_obj in JobDataObjectsPackage_Obj.ObjectDataSet_Obj.Values) {
            item_obj.ProcessData_Obj.ProcessResultCode = "1";
            item_obj.ProcessData_Obj.ProcessResultMsg = "Err:Object not listed in:" + _FileObj.FileDef.File_NE;

            foreach (string line_str in _FileObj.ListOfString) {
              var line_up = (line_str + Strings.StrDup(128, " ")).Trim().ToUpper();
              Prefix = (" Obj:[" + (line_str + Strings.StrDup(128, " ")).Substring(0, 125).Trim() + "] Msg:[" +
                (line_str + Strings.StrDup(128, " ")).Substring(125).Trim() + "]");

              if ((line_up + " ").StartsWith(item_obj.ObjectIr.ItemName.ToUpper() + " "))
              {
                if (line_up.EndsWith("ITEM (ITEM)"))
                { // OK result
                  item_obj.ProcessData_Obj.ProcessResultCode = "0";
                  item_obj.ProcessData_Obj.ProcessResultMsg = "Sync.OK:" + Prefix; break;
                }
                item_obj.ProcessData_Obj.ProcessResultCode = "2"; // Err result
                item_obj.ProcessData_Obj.ProcessResultMsg = "Sync.Err:" + Prefix;
                break; // found a match
              }
            } // end foreach (string line_str in _FileObj.ListOfString)
          } // end foreach (ObjectData_cls item_obj in JobDataObjectsPackage_Obj.ObjectDataSet_Obj.Values) {

          var ProcessStateInterp_Obj = new ProcessStateInterpreted_cls();
          foreach (ObjectData_cls item in JobDataObjectsPackage_Obj.ObjectDataSet_Obj.Values)
          {
            var item_obj = item;
            item_obj.ObjectDataTableProcStateCol = JobDataObjectsPackage_Obj.JobData_Obj.ProcessProcStateCol;
            item_obj.ObjectProcStateColStatusCur = ProcessStateInterp_Obj.
              ProcessStateInterpreted(ref item_obj, JobDataObjectsPackage_Obj.JobData_Obj);
            item_obj.ProcessData_Obj.ProcessTimeEnd = System.DateTime.Now;
          }

          JobDataObjectsPackage_Obj.JobData_Obj.ProcessEntireTimeEnd = System.DateTime.Now;

          Return_Obj = JobDataObjectsPackage_Obj_Write();
          JobManager.CmdTools.Controller.Tools.JobDataObjectsPrint(JobDataObjectsPackage_Obj,
            "Data_Syn Result", VersionStamp_lp, true);


        }
        return Return_Obj;
      }
    }


  }
}
