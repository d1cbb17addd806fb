Option Strict On
Option Explicit On

Namespace My.BelvaTro.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyreRa.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property Action_Level_Already_Exists_Caption() As String
            Get
                Return ResourceManager.GetString("Action_Level_Already_Exists_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Action_Level_Already_Exists_Message() As String
            Get
                Return ResourceManager.GetString("Action_Level_Already_Exists_Message", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Action_Levels_Copy_Of() As String
            Get
                Return ResourceManager.GetString("Action_Levels_Copy_Of", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ActionLevel_Pnl_Avail_Params() As String
            Get
                Return ResourceManager.GetString("ActionLevel_Pnl_Avail_Params", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ActionLevel_Pnl_Details() As String
            Get
                Return ResourceManager.GetString("ActionLevel_Pnl_Details", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ActionLevel_Pnl_Params() As String
            Get
                Return ResourceManager.GetString("ActionLevel_Pnl_Params", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ActionLevelControlPaneAvaParams() As String
            Get
                Return ResourceManager.GetString("ActionLevelControlPaneAvaParams", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ActionLevelControlPaneDetails() As String
            Get
                Return ResourceManager.GetString("ActionLevelControlPaneDetails", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ActionLevelControlPaneParameters() As String
            Get
                Return ResourceManager.GetString("ActionLevelControlPaneParameters", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ApplicationForm_Title() As String
            Get
                Return ResourceManager.GetString("ApplicationForm_Title", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Attach_Database_Failed() As String
            Get
                Return ResourceManager.GetString("Attach_Database_Failed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Attach_Database_Filter() As String
            Get
                Return ResourceManager.GetString("Attach_Database_Filter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Attach_Database_Succeeded() As String
            Get
                Return ResourceManager.GetString("Attach_Database_Succeeded", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Attach_Database_Title() As String
            Get
                Return ResourceManager.GetString("Attach_Database_Title", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Backup_Failed() As String
            Get
                Return ResourceManager.GetString("Backup_Failed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Backup_Successful() As String
            Get
                Return ResourceManager.GetString("Backup_Successful", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property calculator() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calculator", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Cannot_Detatch_DB() As String
            Get
                Return ResourceManager.GetString("Cannot_Detatch_DB", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cannot_Migrate_Data() As String
            Get
                Return ResourceManager.GetString("Cannot_Migrate_Data", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Check_Parent_Module() As String
            Get
                Return ResourceManager.GetString("Check_Parent_Module", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Confirm_Exit() As String
            Get
                Return ResourceManager.GetString("Confirm_Exit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Connection_Enter_Valid_Host() As String
            Get
                Return ResourceManager.GetString("Connection_Enter_Valid_Host", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Connection_Enter_Valid_Username() As String
            Get
                Return ResourceManager.GetString("Connection_Enter_Valid_Username", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Connection_Searching_For_SQL_Server() As String
            Get
                Return ResourceManager.GetString("Connection_Searching_For_SQL_Server", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Database_Already_Exists_Caption() As String
            Get
                Return ResourceManager.GetString("Database_Already_Exists_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Database_Already_Exists_Message() As String
            Get
                Return ResourceManager.GetString("Database_Already_Exists_Message", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Database_Cascade() As String
            Get
                Return ResourceManager.GetString("Database_Cascade", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Database_Changes_Aborted() As String
            Get
                Return ResourceManager.GetString("Database_Changes_Aborted", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DataBase_Default_Cannot_Be_Deleted() As String
            Get
                Return ResourceManager.GetString("DataBase_Default_Cannot_Be_Deleted", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DataBase_In_Use_Cannot_Be_Deleted() As String
            Get
                Return ResourceManager.GetString("DataBase_In_Use_Cannot_Be_Deleted", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Database_Not_Deleted() As String
            Get
                Return ResourceManager.GetString("Database_Not_Deleted", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Database_Please_Select_For_Update() As String
            Get
                Return ResourceManager.GetString("Database_Please_Select_For_Update", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DataBase_Restore_Successful() As String
            Get
                Return ResourceManager.GetString("DataBase_Restore_Successful", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Database_Update_Failed() As String
            Get
                Return ResourceManager.GetString("Database_Update_Failed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Database_Update_Status() As String
            Get
                Return ResourceManager.GetString("Database_Update_Status", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DataBase_Update_Successful() As String
            Get
                Return ResourceManager.GetString("DataBase_Update_Successful", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DBInfo_Failed_To_Set_Index_DT_TEST() As String
            Get
                Return ResourceManager.GetString("DBInfo_Failed_To_Set_Index_DT_TEST", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DBInfo_Header() As String
            Get
                Return ResourceManager.GetString("DBInfo_Header", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DBInfo_Subtitle() As String
            Get
                Return ResourceManager.GetString("DBInfo_Subtitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Detach_Failed() As String
            Get
                Return ResourceManager.GetString("Detach_Failed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Directory_Not_Found() As String
            Get
                Return ResourceManager.GetString("Directory_Not_Found", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Done_Click_Finish() As String
            Get
                Return ResourceManager.GetString("Done_Click_Finish", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EDP_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EDP_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EQuIS_Enterprise() As String
            Get
                Return ResourceManager.GetString("EQuIS_Enterprise", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Error_Creating_Database() As String
            Get
                Return ResourceManager.GetString("Error_Creating_Database", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Error_Empty_Facility_Search() As String
            Get
                Return ResourceManager.GetString("Error_Empty_Facility_Search", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Error_Loading_Workspace() As String
            Get
                Return ResourceManager.GetString("Error_Loading_Workspace", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Facilities_Child() As String
            Get
                Return ResourceManager.GetString("Facilities_Child", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Facilities_TopLevel() As String
            Get
                Return ResourceManager.GetString("Facilities_TopLevel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Facility_GroupMembers_Facilities() As String
            Get
                Return ResourceManager.GetString("Facility_GroupMembers_Facilities", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Facility_GroupMembers_SubGroups_OracleConnection() As String
            Get
                Return ResourceManager.GetString("Facility_GroupMembers_SubGroups_OracleConnection", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Facility_GroupMembers_SubGroups_SqlConnection() As String
            Get
                Return ResourceManager.GetString("Facility_GroupMembers_SubGroups_SqlConnection", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Facility_TopLevelFacilities() As String
            Get
                Return ResourceManager.GetString("Facility_TopLevelFacilities", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Facility_TopLevelGroups_OracleConnection() As String
            Get
                Return ResourceManager.GetString("Facility_TopLevelGroups_OracleConnection", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Facility_TopLevelGroups_SqlConnection() As String
            Get
                Return ResourceManager.GetString("Facility_TopLevelGroups_SqlConnection", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FacilityID_Error() As String
            Get
                Return ResourceManager.GetString("FacilityID_Error", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FacilitySearch() As String
            Get
                Return ResourceManager.GetString("FacilitySearch", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Failed_To_Commit() As String
            Get
                Return ResourceManager.GetString("Failed_To_Commit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Favorites_Item_Added() As String
            Get
                Return ResourceManager.GetString("Favorites_Item_Added", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Favorites_Item_Already_Exists() As String
            Get
                Return ResourceManager.GetString("Favorites_Item_Already_Exists", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property File_EQuIS_Workspace_Filter() As String
            Get
                Return ResourceManager.GetString("File_EQuIS_Workspace_Filter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property File_Not_Found() As String
            Get
                Return ResourceManager.GetString("File_Not_Found", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property File_Ref_Values_Created() As String
            Get
                Return ResourceManager.GetString("File_Ref_Values_Created", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property File_Ref_Values_Filter() As String
            Get
                Return ResourceManager.GetString("File_Ref_Values_Filter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property File_Workspace_And_RefValues_Filter() As String
            Get
                Return ResourceManager.GetString("File_Workspace_And_RefValues_Filter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Form_Title_EQuIS_Professional_Options() As String
            Get
                Return ResourceManager.GetString("Form_Title_EQuIS_Professional_Options", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GoogleEarth_Change_Coord_Type() As String
            Get
                Return ResourceManager.GetString("GoogleEarth_Change_Coord_Type", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Groups_Cannot_Delete() As String
            Get
                Return ResourceManager.GetString("Groups_Cannot_Delete", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Groups_Cannot_Delete_With_SubGroups() As String
            Get
                Return ResourceManager.GetString("Groups_Cannot_Delete_With_SubGroups", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Groups_Cannot_Shift_Rows() As String
            Get
                Return ResourceManager.GetString("Groups_Cannot_Shift_Rows", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Groups_Could_Not_Add_Member() As String
            Get
                Return ResourceManager.GetString("Groups_Could_Not_Add_Member", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Groups_Delete() As String
            Get
                Return ResourceManager.GetString("Groups_Delete", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Groups_Duplicate_CASRN() As String
            Get
                Return ResourceManager.GetString("Groups_Duplicate_CASRN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Groups_Failed_To_Commit_Changes() As String
            Get
                Return ResourceManager.GetString("Groups_Failed_To_Commit_Changes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Groups_Rows_Must_Be_Adjacent() As String
            Get
                Return ResourceManager.GetString("Groups_Rows_Must_Be_Adjacent", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Groups_Save_Changes() As String
            Get
                Return ResourceManager.GetString("Groups_Save_Changes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Invalid_Login() As String
            Get
                Return ResourceManager.GetString("Invalid_Login", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Invalid_Project_Name() As String
            Get
                Return ResourceManager.GetString("Invalid_Project_Name", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BelvaTro() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("BelvaTro", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property Limnology_image() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Limnology_image", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Login() As String
            Get
                Return ResourceManager.GetString("Login", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_Administrator() As String
            Get
                Return ResourceManager.GetString("Login_Administrator", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_Could_Not_Open_Facility() As String
            Get
                Return ResourceManager.GetString("Login_Could_Not_Open_Facility", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_Create_EQuIS_DB() As String
            Get
                Return ResourceManager.GetString("Login_Create_EQuIS_DB", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_Created_Date() As String
            Get
                Return ResourceManager.GetString("Login_Created_Date", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_Database() As String
            Get
                Return ResourceManager.GetString("Login_Database", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_db_creator() As String
            Get
                Return ResourceManager.GetString("Login_db_creator", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_DB_Needs_Update() As String
            Get
                Return ResourceManager.GetString("Login_DB_Needs_Update", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_db_owner() As String
            Get
                Return ResourceManager.GetString("Login_db_owner", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_db_reader() As String
            Get
                Return ResourceManager.GetString("Login_db_reader", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_DB_Unavailable() As String
            Get
                Return ResourceManager.GetString("Login_DB_Unavailable", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_DB_Update() As String
            Get
                Return ResourceManager.GetString("Login_DB_Update", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_db_writer() As String
            Get
                Return ResourceManager.GetString("Login_db_writer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_DefaultDB() As String
            Get
                Return ResourceManager.GetString("Login_DefaultDB", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_DefaultLanguage() As String
            Get
                Return ResourceManager.GetString("Login_DefaultLanguage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_Delete() As String
            Get
                Return ResourceManager.GetString("Login_Delete", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_Diff_Backup_Date() As String
            Get
                Return ResourceManager.GetString("Login_Diff_Backup_Date", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_EQuISDatabase() As String
            Get
                Return ResourceManager.GetString("Login_EQuISDatabase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_FacilityID_No_Longer_Exists() As String
            Get
                Return ResourceManager.GetString("Login_FacilityID_No_Longer_Exists", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_FacilityID_NotFound() As String
            Get
                Return ResourceManager.GetString("Login_FacilityID_NotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_Failed() As String
            Get
                Return ResourceManager.GetString("Login_Failed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_Filename() As String
            Get
                Return ResourceManager.GetString("Login_Filename", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_Full_Backup_Date() As String
            Get
                Return ResourceManager.GetString("Login_Full_Backup_Date", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_Login() As String
            Get
                Return ResourceManager.GetString("Login_Login", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_LoginType() As String
            Get
                Return ResourceManager.GetString("Login_LoginType", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_Owner() As String
            Get
                Return ResourceManager.GetString("Login_Owner", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_Password() As String
            Get
                Return ResourceManager.GetString("Login_Password", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_Search_Instructions() As String
            Get
                Return ResourceManager.GetString("Login_Search_Instructions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_Search_SelectDB() As String
            Get
                Return ResourceManager.GetString("Login_Search_SelectDB", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Login_Search_TextBox() As String
            Get
                Return ResourceManager.GetString("Login_Search_TextBox", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoginMouseOverConnectionTip() As String
            Get
                Return ResourceManager.GetString("LoginMouseOverConnectionTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoginMouseOverDatabaseTip() As String
            Get
                Return ResourceManager.GetString("LoginMouseOverDatabaseTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoginMouseOverFacilityCodeTip() As String
            Get
                Return ResourceManager.GetString("LoginMouseOverFacilityCodeTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoginMouseOverFacilityNameTip() As String
            Get
                Return ResourceManager.GetString("LoginMouseOverFacilityNameTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoginMouseOverServerNameTip() As String
            Get
                Return ResourceManager.GetString("LoginMouseOverServerNameTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoginMouseOverUserNameTip() As String
            Get
                Return ResourceManager.GetString("LoginMouseOverUserNameTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_Complete_Header() As String
            Get
                Return ResourceManager.GetString("Migrate_Complete_Header", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_Complete_Next() As String
            Get
                Return ResourceManager.GetString("Migrate_Complete_Next", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_Complete_SubTitle() As String
            Get
                Return ResourceManager.GetString("Migrate_Complete_SubTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_Confirm_Back() As String
            Get
                Return ResourceManager.GetString("Migrate_Confirm_Back", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_Confirm_Browse() As String
            Get
                Return ResourceManager.GetString("Migrate_Confirm_Browse", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_Confirm_Header() As String
            Get
                Return ResourceManager.GetString("Migrate_Confirm_Header", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_Confirm_Next() As String
            Get
                Return ResourceManager.GetString("Migrate_Confirm_Next", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_Confirm_SubTitle() As String
            Get
                Return ResourceManager.GetString("Migrate_Confirm_SubTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_Error_Reading_Spatial_Reference() As String
            Get
                Return ResourceManager.GetString("Migrate_Error_Reading_Spatial_Reference", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_File_Not_Found() As String
            Get
                Return ResourceManager.GetString("Migrate_File_Not_Found", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_Import_Error_Caption() As String
            Get
                Return ResourceManager.GetString("Migrate_Import_Error_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_Import_Error_Message() As String
            Get
                Return ResourceManager.GetString("Migrate_Import_Error_Message", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_Initializing_Header() As String
            Get
                Return ResourceManager.GetString("Migrate_Initializing_Header", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_Initializing_SubTitle() As String
            Get
                Return ResourceManager.GetString("Migrate_Initializing_SubTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_MaxErrors_Exceeded() As String
            Get
                Return ResourceManager.GetString("Migrate_MaxErrors_Exceeded", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_Next() As String
            Get
                Return ResourceManager.GetString("Migrate_Next", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_Rows_Found() As String
            Get
                Return ResourceManager.GetString("Migrate_Rows_Found", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Migrate_Select_DB() As String
            Get
                Return ResourceManager.GetString("Migrate_Select_DB", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NetEnum_SqlServer() As String
            Get
                Return ResourceManager.GetString("NetEnum_SqlServer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property No_Databases() As String
            Get
                Return ResourceManager.GetString("No_Databases", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Open_EQuIS3DB_Filter() As String
            Get
                Return ResourceManager.GetString("Open_EQuIS3DB_Filter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OracleConnection_login_info() As String
            Get
                Return ResourceManager.GetString("OracleConnection_login_info", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Project_Created() As String
            Get
                Return ResourceManager.GetString("Project_Created", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Project_Creation_Error() As String
            Get
                Return ResourceManager.GetString("Project_Creation_Error", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Question_Detatch_DB_From_Server() As String
            Get
                Return ResourceManager.GetString("Question_Detatch_DB_From_Server", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Report_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Report_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Report_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Report_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Report_Data_Not_Found() As String
            Get
                Return ResourceManager.GetString("Report_Data_Not_Found", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Restore_Failed() As String
            Get
                Return ResourceManager.GetString("Restore_Failed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Save_Changes() As String
            Get
                Return ResourceManager.GetString("Save_Changes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Save_DataFile_Filter() As String
            Get
                Return ResourceManager.GetString("Save_DataFile_Filter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Save_ImportLog_Filter() As String
            Get
                Return ResourceManager.GetString("Save_ImportLog_Filter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Save_Workspace() As String
            Get
                Return ResourceManager.GetString("Save_Workspace", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Select_Facility() As String
            Get
                Return ResourceManager.GetString("Select_Facility", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Series_Already_Exists() As String
            Get
                Return ResourceManager.GetString("Series_Already_Exists", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Server_Unavailable() As String
            Get
                Return ResourceManager.GetString("Server_Unavailable", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SqlConnection_login_info() As String
            Get
                Return ResourceManager.GetString("SqlConnection_login_info", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Table_Already_Exists() As String
            Get
                Return ResourceManager.GetString("Table_Already_Exists", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Table_Exist() As String
            Get
                Return ResourceManager.GetString("Table_Exist", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Table_Provide_Valid_Name() As String
            Get
                Return ResourceManager.GetString("Table_Provide_Valid_Name", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Unable_To_Create_Database() As String
            Get
                Return ResourceManager.GetString("Unable_To_Create_Database", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Uncheck_Child_Modules() As String
            Get
                Return ResourceManager.GetString("Uncheck_Child_Modules", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Uncheck_Core_Module() As String
            Get
                Return ResourceManager.GetString("Uncheck_Core_Module", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Unknown_Object_Type() As String
            Get
                Return ResourceManager.GetString("Unknown_Object_Type", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UserConfig_Cannot_Delete_Login() As String
            Get
                Return ResourceManager.GetString("UserConfig_Cannot_Delete_Login", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UserConfig_Confirm_Password() As String
            Get
                Return ResourceManager.GetString("UserConfig_Confirm_Password", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UserConfig_Confirm_Password_For() As String
            Get
                Return ResourceManager.GetString("UserConfig_Confirm_Password_For", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UserConfig_Password_Missmatch() As String
            Get
                Return ResourceManager.GetString("UserConfig_Password_Missmatch", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Valid_Login() As String
            Get
                Return ResourceManager.GetString("Valid_Login", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
