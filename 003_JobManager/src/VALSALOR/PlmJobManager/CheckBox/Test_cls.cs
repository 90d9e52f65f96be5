/*
 * Runs a manual comparison of two CheckBox XML files. CurrendTest is static: it sets the shared
 * CompairFile1_DPNE and CompairFile2_DPNE paths, then builds a Tools_cls from a settings file path
 * and passes both paths to its Compair method. The instance side only holds a fresh Data_cls
 * created by the constructor.
 */
using System;
using VALSALOR.PlmDataEx.CheckBoxIfc;
using VALSALOR.Tools;
using static VALSALOR.Tools.JF_ToolsFile;

namespace VALSALOR.PlmJobManager.CheckBox {
  /// <summary>
  /// test interface of CheckBox CB.Cby-File for TcSnapIn
  /// </summary>
  public class Test_cls {
    /// <summary>
    /// contains content of checkBox config file
    /// </summary>
    public Data_cls JobServer_CheckBoxDataDef;

    /// <summary>
    /// Template for the CheckBoxData Package
    /// </summary>
    /// 
    public static string TemplateFile_DPNE = @"D:\JobManagerV2_Data\CheckBoxData\CheckBoxData_Template_2009_09_11.xml";

    /// <summary>
    /// file to be read for currend tests
    /// </summary>
    /// 
    public static String TestReadFile_DPNE = @"D:\JobManagerV2_Data\CheckBoxData\BgStrukEx_Einzelteil_01_01_RevA\BgStrukEx-Einzelteil-01_01_A_specification_Z1_NX5.XML";
   
    /// <summary>
    /// Static, so its value is shared by all callers and is kept after CurrendTest returns.
    /// </summary>
    public static String CompairFile1_DPNE;
    public static String CompairFile2_DPNE;

    /// <summary>
    /// contructor
    /// </summary>
    public Test_cls() {
      // Created per instance; the static CurrendTest never reads this field.
      JobServer_CheckBoxDataDef = new Data_cls();
    }





    /// <summary>
    /// Do current test or check
    /// </summary>
    public static void CurrendTest() {
      
      var _Settings = new Settings_cls();
      var _ObjSerilize = new JF_ObjectSerialization_cls();

      #region Welnevik
      // Each region writes both compare paths, so later regions overwrite earlier ones and only
      // the last pair reaches Compair.
      CompairFile1_DPNE = @"D:\Trans-FromWelnevik\50634313002\06\50634313002m001_#CB2.xml";
      CompairFile2_DPNE = @"D:\Trans-FromWelnevik\50634313002\06\50634313002m001_#CB3.xml";
      #endregion

      #region Draleria
      CompairFile1_DPNE = @"C:\Users\Renlanix\Desktop\Start+.Import\draleria\2012-06-16-ExamleData\2304M96.2DZ01.B5OFW_G--_master_CB1.xml";
      CompairFile2_DPNE = @"C:\Users\Renlanix\Desktop\Start+.Import\draleria\2012-06-16-ExamleData\2304M96.2DZ01.B5OFW_G--_master_CB2.xml";
      #endregion
      #region Welnevik2
      CompairFile1_DPNE = @"C:\Users\Renlanix\Desktop\Start+.Import\Welnevik\50706010107-CB-Exeptions\01\50706010107m001_#CB1.xml";
      CompairFile2_DPNE = @"C:\Users\Renlanix\Desktop\Start+.Import\Welnevik\50706010107-CB-Exeptions\01\50706010107m001_#CB2.xml";
      #endregion


      Tools_cls Tools1_obj = new Tools_cls(@"V:\JobManager\ProgEntw\Ver02\JobManagerV2\01-BinServer.Custom\CheckBoxSettings-TestSystem.xml");
      // Compair receives the paths as set by the last region above.
      Tools1_obj.Compair(CompairFile1_DPNE, CompairFile2_DPNE,true);
    }


  }
}
