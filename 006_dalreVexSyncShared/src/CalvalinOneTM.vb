''' <summary>
''' Fills a schema dataset with a fixed list of named, typed fields describing a synchronised
''' record: destination and source object identifiers, source details, timing fields, an attachment,
''' message metadata and remote web service credentials. The class holds no state, and its one
''' shared method is the whole of its behaviour. Callers pass in the dataset to be filled, so the
''' same instance can be reloaded at any time.
''' </summary>
Public Class CalvalinOneTM
       ''' <summary>
       ''' Builds the schema in place on the caller's dataset rather than returning a new one, so
       ''' any reference the caller already holds sees the result. The dataset must not be Nothing,
       ''' because Clear is called on it straight away.
       ''' </summary>
       Public Shared Sub LoadSchema(ByVal dt As Sync.Model.SchemaDataSet)
           ' Clearing first makes the method repeatable: without it, a second call would append
           ' another copy of all 54 schema rows after the first set.
           dt.Clear()

           ' Every row passes the same first, second, third and fifth arguments. Only the fourth
           ' argument, the field name and the final code change; the fourth runs without gaps from
           ' 9 up to 62.
           dt.Schema.AddSchemaRow("", 0, False, 9, False, "Destination_Object", 4)
           dt.Schema.AddSchemaRow("", 0, False, 10, False, "Dest_ObjectID", 4)
           dt.Schema.AddSchemaRow("", 0, False, 11, False, "Destination", 4)
           dt.Schema.AddSchemaRow("", 0, False, 12, False, "Source_Title", 4)
           ' Code 3 is used on every field whose name ends in Time, Timestamp, Date, Start or End.
           ' The other fields use 4, apart from one.
           dt.Schema.AddSchemaRow("", 0, False, 13, False, "Source_Event_Time", 3)
           dt.Schema.AddSchemaRow("", 0, False, 14, False, "Source_Network_Element_Type", 4)
           dt.Schema.AddSchemaRow("", 0, False, 15, False, "Source_Network_Element", 4)
           dt.Schema.AddSchemaRow("", 0, False, 16, False, "Source_Region", 4)
           dt.Schema.AddSchemaRow("", 0, False, 17, False, "Source_Site_Name", 4)
           dt.Schema.AddSchemaRow("", 0, False, 18, False, "Source_Site_Id", 4)
           dt.Schema.AddSchemaRow("", 0, False, 19, False, "Source_Contact_User_Id", 4)
           dt.Schema.AddSchemaRow("", 0, False, 20, False, "Source_Contact_Name", 4)
           dt.Schema.AddSchemaRow("", 0, False, 21, False, "Source_Contact_Telephone", 4)
           dt.Schema.AddSchemaRow("", 0, False, 22, False, "Source_Contact_Company", 4)
           dt.Schema.AddSchemaRow("", 0, False, 23, False, "Source_Type", 4)
           dt.Schema.AddSchemaRow("", 0, False, 24, False, "Source_Contact_Organisation", 4)
           dt.Schema.AddSchemaRow("", 0, False, 25, False, "Source_Contact_Mail_Address", 4)
           dt.Schema.AddSchemaRow("", 0, False, 26, False, "Source_Group_Name", 4)
           dt.Schema.AddSchemaRow("", 0, False, 27, False, "Source_Accepted", 4)
           dt.Schema.AddSchemaRow("", 0, False, 28, False, "Source_Worklog", 4)
           dt.Schema.AddSchemaRow("", 0, False, 29, False, "Source_Parameters", 4)
           dt.Schema.AddSchemaRow("", 0, False, 30, False, "Source_Sub_Category", 4)
           dt.Schema.AddSchemaRow("", 0, False, 31, False, "Source_State", 4)
           dt.Schema.AddSchemaRow("", 0, False, 32, False, "Source_Priority", 4)
           dt.Schema.AddSchemaRow("", 0, False, 33, False, "Source_Description", 4)
           dt.Schema.AddSchemaRow("", 0, False, 34, False, "Source_Solution", 4)
           dt.Schema.AddSchemaRow("", 0, False, 35, False, "Source_Customer", 4)
           dt.Schema.AddSchemaRow("", 0, False, 36, False, "Source_Affected_Service", 4)
           dt.Schema.AddSchemaRow("", 0, False, 37, False, "Source", 4)
           dt.Schema.AddSchemaRow("", 0, False, 38, False, "Source_Object", 4)
           dt.Schema.AddSchemaRow("", 0, False, 39, False, "Source_ObjectID", 4)
           dt.Schema.AddSchemaRow("", 0, False, 40, False, "Source_Action_Code", 4)
           dt.Schema.AddSchemaRow("", 0, False, 41, False, "Source_Close_Code", 4)
           dt.Schema.AddSchemaRow("", 0, False, 42, False, "Source_Earliest_Start_Time", 3)
           dt.Schema.AddSchemaRow("", 0, False, 43, False, "Source_Latest_End_Time", 3)
           dt.Schema.AddSchemaRow("", 0, False, 44, False, "Source_Planned_End_Time", 3)
           dt.Schema.AddSchemaRow("", 0, False, 45, False, "Source_Real_End_Time", 3)
           dt.Schema.AddSchemaRow("", 0, False, 46, False, "File_attachmentName", 4)
           ' The attachment content is the only field given code 8. Its file name is kept
           ' separately in the field before it, which has code 4.
           dt.Schema.AddSchemaRow("", 0, False, 47, False, "File_attachmentData", 8)
           dt.Schema.AddSchemaRow("", 0, False, 48, False, "Source_MessageID", 4)
           dt.Schema.AddSchemaRow("", 0, False, 49, False, "Source_Timestamp", 3)
           dt.Schema.AddSchemaRow("", 0, False, 50, False, "Version", 4)
           dt.Schema.AddSchemaRow("", 0, False, 51, False, "Message_Type", 4)
           dt.Schema.AddSchemaRow("", 0, False, 52, False, "Remote_Webservice_Password", 4)
           dt.Schema.AddSchemaRow("", 0, False, 53, False, "Remote_Webservice_UserName", 4)
           dt.Schema.AddSchemaRow("", 0, False, 54, False, "Source_Parent_Id", 4)
           dt.Schema.AddSchemaRow("", 0, False, 55, False, "Acknowledge_Timestamp", 3)
           dt.Schema.AddSchemaRow("", 0, False, 56, False, "Dest_MessageID", 4)
           dt.Schema.AddSchemaRow("", 0, False, 57, False, "Source_Activity", 4)
           dt.Schema.AddSchemaRow("", 0, False, 58, False, "Source_Relation", 4)
           dt.Schema.AddSchemaRow("", 0, False, 59, False, "Source_Service_Interruption_End", 3)
           dt.Schema.AddSchemaRow("", 0, False, 60, False, "Source_Service_Interruption_Start", 3)
           dt.Schema.AddSchemaRow("", 0, False, 61, False, "Source_WorkLog_Date", 3)
           ' This is the highest ordinal, so a field added after it would take 63 to keep the
           ' sequence unbroken.
           dt.Schema.AddSchemaRow("", 0, False, 62, False, "Source_Appointment_Start_Date", 3)
       End Sub

   End Class
