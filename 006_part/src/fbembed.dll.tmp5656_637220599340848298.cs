/*
 * Routes every call on the Firebird native client interface IFbClient into the embedded Firebird
 * library, fbembed.dll, which each DllImport loads from one fixed absolute path rather than by a
 * search. Each interface member is implemented explicitly and forwards its arguments unchanged to
 * a private static extern of the same name, then hands back the native return value untouched. The
 * class holds no fields, so all state lives in the handles and buffers the caller passes. A caller
 * normally attaches a database, starts a transaction, allocates, prepares, executes and fetches a
 * statement, frees it, commits or rolls back, and detaches. The class itself does not enforce that
 * order.
 */
using System.Runtime.InteropServices;

/// <summary>
/// Because every interface member is implemented explicitly, these methods can be reached only
/// through an IFbClient reference, never through a variable typed as this class. Inside each body,
/// the simple name binds to the private static extern, because explicit interface members cannot be
/// called by simple name. That binding is what keeps the forwarding from recursing.
/// </summary>
internal class FB_1049458652_Class : FirebirdSql.Data.Client.Native.IFbClient
{
    // P/Invoke declaration #0
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_service_query")]
    private static extern System.IntPtr isc_service_query([In, Out]System.IntPtr[] statusVector, ref System.Int32 svcHandle, ref System.Int32 reserved, System.Int16 sendSpbLength, System.Byte[] sendSpb, System.Int16 requestSpbLength, System.Byte[] requestSpb, System.Int16 bufferLength, System.Byte[] buffer);
    // P/Invoke declaration #1
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_array_get_slice")]
    private static extern System.IntPtr isc_array_get_slice([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle, ref System.Int32 trHandle, ref System.Int64 arrayId, System.IntPtr desc, System.Byte[] destArray, ref System.Int32 sliceLength);
    // P/Invoke declaration #2
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_array_put_slice")]
    private static extern System.IntPtr isc_array_put_slice([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle, ref System.Int32 trHandle, ref System.Int64 arrayId, System.IntPtr desc, System.Byte[] sourceArray, ref System.Int32 sliceLength);
    // P/Invoke declaration #3
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_create_blob2")]
    private static extern System.IntPtr isc_create_blob2([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle, ref System.Int32 trHandle, ref System.Int32 blobHandle, ref System.Int64 blobId, System.Int16 bpbLength, System.Byte[] bpbAddress);
    // P/Invoke declaration #4
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_open_blob2")]
    private static extern System.IntPtr isc_open_blob2([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle, ref System.Int32 trHandle, ref System.Int32 blobHandle, ref System.Int64 blobId, System.Int16 bpbLength, System.Byte[] bpbAddress);
    // P/Invoke declaration #5
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_get_segment")]
    private static extern System.IntPtr isc_get_segment([In, Out]System.IntPtr[] statusVector, ref System.Int32 blobHandle, ref System.Int16 actualSegLength, System.Int16 segBufferLength, System.Byte[] segBuffer);
    // P/Invoke declaration #6
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_put_segment")]
    private static extern System.IntPtr isc_put_segment([In, Out]System.IntPtr[] statusVector, ref System.Int32 blobHandle, System.Int16 segBufferLength, System.Byte[] segBuffer);
    // P/Invoke declaration #7
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_cancel_blob")]
    private static extern System.IntPtr isc_cancel_blob([In, Out]System.IntPtr[] statusVector, ref System.Int32 blobHandle);
    // P/Invoke declaration #8
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_close_blob")]
    private static extern System.IntPtr isc_close_blob([In, Out]System.IntPtr[] statusVector, ref System.Int32 blobHandle);
    // P/Invoke declaration #9
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_attach_database")]
    private static extern System.IntPtr isc_attach_database([In, Out]System.IntPtr[] statusVector, System.Int16 dbNameLength, System.Byte[] dbName, ref System.Int32 dbHandle, System.Int16 parmBufferLength, System.Byte[] parmBuffer);
    // P/Invoke declaration #10
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_detach_database")]
    private static extern System.IntPtr isc_detach_database([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle);
    // P/Invoke declaration #11
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_database_info")]
    private static extern System.IntPtr isc_database_info([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle, System.Int16 itemListBufferLength, System.Byte[] itemListBuffer, System.Int16 resultBufferLength, System.Byte[] resultBuffer);
    // P/Invoke declaration #12
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_create_database")]
    private static extern System.IntPtr isc_create_database([In, Out]System.IntPtr[] statusVector, System.Int16 dbNameLength, System.Byte[] dbName, ref System.Int32 dbHandle, System.Int16 parmBufferLength, System.Byte[] parmBuffer, System.Int16 dbType);
    // P/Invoke declaration #13
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_drop_database")]
    private static extern System.IntPtr isc_drop_database([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle);
    // P/Invoke declaration #14
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_start_multiple")]
    private static extern System.IntPtr isc_start_multiple([In, Out]System.IntPtr[] statusVector, ref System.Int32 trHandle, System.Int16 dbHandleCount, System.IntPtr tebVectorAddress);
    // P/Invoke declaration #15
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_commit_transaction")]
    private static extern System.IntPtr isc_commit_transaction([In, Out]System.IntPtr[] statusVector, ref System.Int32 trHandle);
    // P/Invoke declaration #16
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_commit_retaining")]
    private static extern System.IntPtr isc_commit_retaining([In, Out]System.IntPtr[] statusVector, ref System.Int32 trHandle);
    // P/Invoke declaration #17
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_rollback_transaction")]
    private static extern System.IntPtr isc_rollback_transaction([In, Out]System.IntPtr[] statusVector, ref System.Int32 trHandle);
    // P/Invoke declaration #18
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_rollback_retaining")]
    private static extern System.IntPtr isc_rollback_retaining([In, Out]System.IntPtr[] statusVector, ref System.Int32 trHandle);
    // P/Invoke declaration #19
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"fb_cancel_operation")]
    private static extern System.IntPtr fb_cancel_operation([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle, System.Int32 option);
    // P/Invoke declaration #20
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_dsql_allocate_statement")]
    private static extern System.IntPtr isc_dsql_allocate_statement([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle, ref System.Int32 stmtHandle);
    // P/Invoke declaration #21
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_dsql_describe")]
    private static extern System.IntPtr isc_dsql_describe([In, Out]System.IntPtr[] statusVector, ref System.Int32 stmtHandle, System.Int16 daVersion, System.IntPtr xsqlda);
    // P/Invoke declaration #22
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_dsql_describe_bind")]
    private static extern System.IntPtr isc_dsql_describe_bind([In, Out]System.IntPtr[] statusVector, ref System.Int32 stmtHandle, System.Int16 daVersion, System.IntPtr xsqlda);
    // P/Invoke declaration #23
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_dsql_prepare")]
    private static extern System.IntPtr isc_dsql_prepare([In, Out]System.IntPtr[] statusVector, ref System.Int32 trHandle, ref System.Int32 stmtHandle, System.Int16 length, System.Byte[] statement, System.Int16 dialect, System.IntPtr xsqlda);
    // P/Invoke declaration #24
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_dsql_execute")]
    private static extern System.IntPtr isc_dsql_execute([In, Out]System.IntPtr[] statusVector, ref System.Int32 trHandle, ref System.Int32 stmtHandle, System.Int16 daVersion, System.IntPtr xsqlda);
    // P/Invoke declaration #25
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_dsql_execute2")]
    private static extern System.IntPtr isc_dsql_execute2([In, Out]System.IntPtr[] statusVector, ref System.Int32 trHandle, ref System.Int32 stmtHandle, System.Int16 da_version, System.IntPtr inXsqlda, System.IntPtr outXsqlda);
    // P/Invoke declaration #26
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_dsql_fetch")]
    private static extern System.IntPtr isc_dsql_fetch([In, Out]System.IntPtr[] statusVector, ref System.Int32 stmtHandle, System.Int16 daVersion, System.IntPtr xsqlda);
    // P/Invoke declaration #27
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_dsql_free_statement")]
    private static extern System.IntPtr isc_dsql_free_statement([In, Out]System.IntPtr[] statusVector, ref System.Int32 stmtHandle, System.Int16 option);
    // P/Invoke declaration #28
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_dsql_sql_info")]
    private static extern System.IntPtr isc_dsql_sql_info([In, Out]System.IntPtr[] statusVector, ref System.Int32 stmtHandle, System.Int16 itemsLength, System.Byte[] items, System.Int16 bufferLength, System.Byte[] buffer);
    // P/Invoke declaration #29
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_vax_integer")]
    private static extern System.IntPtr isc_vax_integer(System.Byte[] buffer, System.Int16 length);
    // P/Invoke declaration #30
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_service_attach")]
    private static extern System.IntPtr isc_service_attach([In, Out]System.IntPtr[] statusVector, System.Int16 serviceLength, System.String service, ref System.Int32 svcHandle, System.Int16 spbLength, System.Byte[] spb);
    // P/Invoke declaration #31
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_service_start")]
    private static extern System.IntPtr isc_service_start([In, Out]System.IntPtr[] statusVector, ref System.Int32 svcHandle, ref System.Int32 reserved, System.Int16 spbLength, System.Byte[] spb);
    // P/Invoke declaration #32
    [System.Runtime.InteropServices.DllImport(@"D:\Programas\sys_correspondencia\sys_configuracion_0.0.1\bin\Debug\Firebird-2.5_x86\fbembed.dll", EntryPoint = @"isc_service_detach")]
    private static extern System.IntPtr isc_service_detach([In, Out]System.IntPtr[] statusVector, ref System.Int32 svcHandle);
    // P/Invoke wrapper #0
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_service_query([In, Out]System.IntPtr[] statusVector, ref System.Int32 svcHandle, ref System.Int32 reserved, System.Int16 sendSpbLength, System.Byte[] sendSpb, System.Int16 requestSpbLength, System.Byte[] requestSpb, System.Int16 bufferLength, System.Byte[] buffer)
    {
        // Forwards a service query. sendSpb and requestSpb are read by the native side, and buffer
        // receives the reply up to bufferLength bytes. All three lengths are Int16, so no single
        // call can describe more than 32767 bytes in any of them. reserved is passed by reference
        // only because the native signature takes a pointer.
        return isc_service_query(statusVector, ref svcHandle, ref reserved, sendSpbLength, sendSpb, requestSpbLength, requestSpb, bufferLength, buffer);
    }
    // P/Invoke wrapper #1
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_array_get_slice([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle, ref System.Int32 trHandle, ref System.Int64 arrayId, System.IntPtr desc, System.Byte[] destArray, ref System.Int32 sliceLength)
    {
        // Reads an array slice into destArray. dbHandle, trHandle, arrayId and sliceLength are
        // forwarded as refs, so any value the native side writes back reaches the caller's
        // variables. desc is an unmanaged pointer that the caller must keep allocated for the
        // whole call.
        return isc_array_get_slice(statusVector, ref dbHandle, ref trHandle, ref arrayId, desc, destArray, ref sliceLength);
    }
    // P/Invoke wrapper #2
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_array_put_slice([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle, ref System.Int32 trHandle, ref System.Int64 arrayId, System.IntPtr desc, System.Byte[] sourceArray, ref System.Int32 sliceLength)
    {
        // Writes sourceArray into the array identified by arrayId, following the layout in the
        // unmanaged descriptor desc. As with the read, the by-reference arguments let native
        // updates to arrayId or sliceLength flow back to the caller.
        return isc_array_put_slice(statusVector, ref dbHandle, ref trHandle, ref arrayId, desc, sourceArray, ref sliceLength);
    }
    // P/Invoke wrapper #3
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_create_blob2([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle, ref System.Int32 trHandle, ref System.Int32 blobHandle, ref System.Int64 blobId, System.Int16 bpbLength, System.Byte[] bpbAddress)
    {
        // Creates a blob inside the given transaction. On success, blobHandle receives the open
        // handle used by later isc_put_segment calls, and blobId receives the identifier the
        // caller stores in the row. Both come back through the ref parameters.
        return isc_create_blob2(statusVector, ref dbHandle, ref trHandle, ref blobHandle, ref blobId, bpbLength, bpbAddress);
    }
    // P/Invoke wrapper #4
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_open_blob2([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle, ref System.Int32 trHandle, ref System.Int32 blobHandle, ref System.Int64 blobId, System.Int16 bpbLength, System.Byte[] bpbAddress)
    {
        // Opens an existing blob for reading. blobId names the blob to open, and blobHandle is
        // filled with the handle that isc_get_segment and isc_close_blob then use. bpbLength must
        // match the number of bytes in bpbAddress that the native side should read.
        return isc_open_blob2(statusVector, ref dbHandle, ref trHandle, ref blobHandle, ref blobId, bpbLength, bpbAddress);
    }
    // P/Invoke wrapper #5
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_get_segment([In, Out]System.IntPtr[] statusVector, ref System.Int32 blobHandle, ref System.Int16 actualSegLength, System.Int16 segBufferLength, System.Byte[] segBuffer)
    {
        // Reads one segment into segBuffer, which is at most segBufferLength bytes, an Int16, so
        // 32767 at the most. actualSegLength comes back by reference with the count actually
        // written. For example, a 100-byte remainder read into a 4096-byte buffer reports 100, and
        // the caller must use only that many bytes.
        return isc_get_segment(statusVector, ref blobHandle, ref actualSegLength, segBufferLength, segBuffer);
    }
    // P/Invoke wrapper #6
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_put_segment([In, Out]System.IntPtr[] statusVector, ref System.Int32 blobHandle, System.Int16 segBufferLength, System.Byte[] segBuffer)
    {
        // Appends segBufferLength bytes from segBuffer to the blob opened by isc_create_blob2. A
        // larger payload has to be split into several calls, because the length is an Int16.
        return isc_put_segment(statusVector, ref blobHandle, segBufferLength, segBuffer);
    }
    // P/Invoke wrapper #7
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_cancel_blob([In, Out]System.IntPtr[] statusVector, ref System.Int32 blobHandle)
    {
        // Discards a blob that is open for writing instead of keeping it. The handle is passed by
        // reference so the native side can update the caller's copy once the blob is gone.
        return isc_cancel_blob(statusVector, ref blobHandle);
    }
    // P/Invoke wrapper #8
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_close_blob([In, Out]System.IntPtr[] statusVector, ref System.Int32 blobHandle)
    {
        // Closes a blob handle after reading or writing. For a blob being written, this is the
        // step that completes it, so it must run before the blobId is used.
        return isc_close_blob(statusVector, ref blobHandle);
    }
    // P/Invoke wrapper #9
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_attach_database([In, Out]System.IntPtr[] statusVector, System.Int16 dbNameLength, System.Byte[] dbName, ref System.Int32 dbHandle, System.Int16 parmBufferLength, System.Byte[] parmBuffer)
    {
        // Attaches to a database. The name travels as a byte array with an explicit Int16 length
        // rather than as a string, so the caller controls its encoding. On success, dbHandle is
        // written back by reference, and every database-level call below needs that handle.
        return isc_attach_database(statusVector, dbNameLength, dbName, ref dbHandle, parmBufferLength, parmBuffer);
    }
    // P/Invoke wrapper #10
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_detach_database([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle)
    {
        // Detaches the attachment. The handle is by reference so the caller's variable reflects
        // whatever the native side leaves in it. Statements and transactions on this attachment
        // should be finished first.
        return isc_detach_database(statusVector, ref dbHandle);
    }
    // P/Invoke wrapper #11
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_database_info([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle, System.Int16 itemListBufferLength, System.Byte[] itemListBuffer, System.Int16 resultBufferLength, System.Byte[] resultBuffer)
    {
        // Requests database information. itemListBuffer lists the items wanted, and resultBuffer
        // is filled with tagged entries up to resultBufferLength bytes. Integer fields in that
        // reply are typically decoded with isc_vax_integer.
        return isc_database_info(statusVector, ref dbHandle, itemListBufferLength, itemListBuffer, resultBufferLength, resultBuffer);
    }
    // P/Invoke wrapper #12
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_create_database([In, Out]System.IntPtr[] statusVector, System.Int16 dbNameLength, System.Byte[] dbName, ref System.Int32 dbHandle, System.Int16 parmBufferLength, System.Byte[] parmBuffer, System.Int16 dbType)
    {
        // Creates a new database file and attaches to it in one step, returning the new handle in
        // dbHandle. dbType is forwarded as given, without any check here.
        return isc_create_database(statusVector, dbNameLength, dbName, ref dbHandle, parmBufferLength, parmBuffer, dbType);
    }
    // P/Invoke wrapper #13
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_drop_database([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle)
    {
        // Drops the attached database, which deletes its file. It takes the handle of an existing
        // attachment rather than a name, so isc_attach_database or isc_create_database must have
        // succeeded first.
        return isc_drop_database(statusVector, ref dbHandle);
    }
    // P/Invoke wrapper #14
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_start_multiple([In, Out]System.IntPtr[] statusVector, ref System.Int32 trHandle, System.Int16 dbHandleCount, System.IntPtr tebVectorAddress)
    {
        // Starts a transaction over dbHandleCount databases. tebVectorAddress points to unmanaged
        // memory holding that many entries, each naming a database handle and its parameter block.
        // The caller owns that memory and must keep it valid until the call returns. On success,
        // trHandle is written back.
        return isc_start_multiple(statusVector, ref trHandle, dbHandleCount, tebVectorAddress);
    }
    // P/Invoke wrapper #15
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_commit_transaction([In, Out]System.IntPtr[] statusVector, ref System.Int32 trHandle)
    {
        // Commits and ends the transaction. After success, the caller's trHandle should no longer
        // be used for new work.
        return isc_commit_transaction(statusVector, ref trHandle);
    }
    // P/Invoke wrapper #16
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_commit_retaining([In, Out]System.IntPtr[] statusVector, ref System.Int32 trHandle)
    {
        // Commits the work done so far but keeps the transaction open. trHandle stays usable for
        // further statements, unlike with isc_commit_transaction.
        return isc_commit_retaining(statusVector, ref trHandle);
    }
    // P/Invoke wrapper #17
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_rollback_transaction([In, Out]System.IntPtr[] statusVector, ref System.Int32 trHandle)
    {
        // Rolls back and ends the transaction. This is the counterpart of isc_commit_transaction,
        // and the handle is finished afterwards.
        return isc_rollback_transaction(statusVector, ref trHandle);
    }
    // P/Invoke wrapper #18
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_rollback_retaining([In, Out]System.IntPtr[] statusVector, ref System.Int32 trHandle)
    {
        // Undoes the work done so far while keeping the same trHandle usable afterwards, which
        // mirrors isc_commit_retaining.
        return isc_rollback_retaining(statusVector, ref trHandle);
    }
    // P/Invoke wrapper #19
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.fb_cancel_operation([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle, System.Int32 option)
    {
        // Asks the native side to cancel or control an operation running on dbHandle. Of all the
        // calls here, this is the one that takes a 32-bit option, which is forwarded unchanged.
        return fb_cancel_operation(statusVector, ref dbHandle, option);
    }
    // P/Invoke wrapper #20
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_allocate_statement([In, Out]System.IntPtr[] statusVector, ref System.Int32 dbHandle, ref System.Int32 stmtHandle)
    {
        // Allocates a statement handle on an attachment. stmtHandle is written back by reference,
        // and prepare, describe, execute, fetch and free all take it afterwards.
        return isc_dsql_allocate_statement(statusVector, ref dbHandle, ref stmtHandle);
    }
    // P/Invoke wrapper #21
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_describe([In, Out]System.IntPtr[] statusVector, ref System.Int32 stmtHandle, System.Int16 daVersion, System.IntPtr xsqlda)
    {
        // Fills the unmanaged output descriptor at xsqlda with the result columns of a prepared
        // statement. The descriptor's layout must match daVersion, and it must already be
        // allocated by the caller.
        return isc_dsql_describe(statusVector, ref stmtHandle, daVersion, xsqlda);
    }
    // P/Invoke wrapper #22
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_describe_bind([In, Out]System.IntPtr[] statusVector, ref System.Int32 stmtHandle, System.Int16 daVersion, System.IntPtr xsqlda)
    {
        // Does the same for the statement's input parameters. The caller reads the described
        // parameter count and types from the descriptor before filling in values for execution.
        return isc_dsql_describe_bind(statusVector, ref stmtHandle, daVersion, xsqlda);
    }
    // P/Invoke wrapper #23
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_prepare([In, Out]System.IntPtr[] statusVector, ref System.Int32 trHandle, ref System.Int32 stmtHandle, System.Int16 length, System.Byte[] statement, System.Int16 dialect, System.IntPtr xsqlda)
    {
        // Prepares SQL text. The statement is given as bytes with an Int16 length, so the SQL is
        // limited to 32767 bytes per call. dialect is forwarded unchanged, and xsqlda may receive
        // an initial output description.
        return isc_dsql_prepare(statusVector, ref trHandle, ref stmtHandle, length, statement, dialect, xsqlda);
    }
    // P/Invoke wrapper #24
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_execute([In, Out]System.IntPtr[] statusVector, ref System.Int32 trHandle, ref System.Int32 stmtHandle, System.Int16 daVersion, System.IntPtr xsqlda)
    {
        // Executes a prepared statement with the input values in xsqlda. For a SELECT, rows are
        // then pulled one at a time with isc_dsql_fetch on the same stmtHandle.
        return isc_dsql_execute(statusVector, ref trHandle, ref stmtHandle, daVersion, xsqlda);
    }
    // P/Invoke wrapper #25
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_execute2([In, Out]System.IntPtr[] statusVector, ref System.Int32 trHandle, ref System.Int32 stmtHandle, System.Int16 da_version, System.IntPtr inXsqlda, System.IntPtr outXsqlda)
    {
        // Executes with separate input and output descriptors. A statement that yields a single
        // row can return that row directly into outXsqlda, with no fetch loop afterwards.
        return isc_dsql_execute2(statusVector, ref trHandle, ref stmtHandle, da_version, inXsqlda, outXsqlda);
    }
    // P/Invoke wrapper #26
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_fetch([In, Out]System.IntPtr[] statusVector, ref System.Int32 stmtHandle, System.Int16 daVersion, System.IntPtr xsqlda)
    {
        // Fetches the next row into xsqlda. In the Firebird API, a return value of 100 marks the
        // end of the cursor rather than an error, so callers must test for it before reading the
        // status vector as a failure.
        return isc_dsql_fetch(statusVector, ref stmtHandle, daVersion, xsqlda);
    }
    // P/Invoke wrapper #27
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_free_statement([In, Out]System.IntPtr[] statusVector, ref System.Int32 stmtHandle, System.Int16 option)
    {
        // Frees or closes the statement according to option, which is forwarded unchanged. The
        // handle is by reference so that the native side's change to it is visible to the caller.
        return isc_dsql_free_statement(statusVector, ref stmtHandle, option);
    }
    // P/Invoke wrapper #28
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_sql_info([In, Out]System.IntPtr[] statusVector, ref System.Int32 stmtHandle, System.Int16 itemsLength, System.Byte[] items, System.Int16 bufferLength, System.Byte[] buffer)
    {
        // Requests statement information. The items byte list selects what to return, and buffer
        // receives tagged entries up to bufferLength bytes, which the caller parses.
        return isc_dsql_sql_info(statusVector, ref stmtHandle, itemsLength, items, bufferLength, buffer);
    }
    // P/Invoke wrapper #29
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_vax_integer(System.Byte[] buffer, System.Int16 length)
    {
        // Decodes length bytes from the start of buffer as a little-endian integer and returns the
        // result widened into an IntPtr. For example, the bytes 0x10, 0x00 with a length of 2 give
        // 16. It takes no status vector and has no handle.
        return isc_vax_integer(buffer, length);
    }
    // P/Invoke wrapper #30
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_service_attach([In, Out]System.IntPtr[] statusVector, System.Int16 serviceLength, System.String service, ref System.Int32 svcHandle, System.Int16 spbLength, System.Byte[] spb)
    {
        // Attaches to the services manager. service is marshaled under DllImport's default
        // character set, while serviceLength is passed separately. svcHandle is written back for
        // the later isc_service_start, isc_service_query and isc_service_detach calls.
        return isc_service_attach(statusVector, serviceLength, service, ref svcHandle, spbLength, spb);
    }
    // P/Invoke wrapper #31
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_service_start([In, Out]System.IntPtr[] statusVector, ref System.Int32 svcHandle, ref System.Int32 reserved, System.Int16 spbLength, System.Byte[] spb)
    {
        // Starts a service task described by the spb bytes on svcHandle. Its output is then read
        // back with repeated isc_service_query calls.
        return isc_service_start(statusVector, ref svcHandle, ref reserved, spbLength, spb);
    }
    // P/Invoke wrapper #32
    System.IntPtr FirebirdSql.Data.Client.Native.IFbClient.isc_service_detach([In, Out]System.IntPtr[] statusVector, ref System.Int32 svcHandle)
    {
        // Releases the service attachment opened by isc_service_attach. It should be the last call
        // made on svcHandle.
        return isc_service_detach(statusVector, ref svcHandle);
    }
}
