/*
 * Imports the Firebird native client entry points from the embedded server library and exposes
 * them through the provider's IFbClient interface, so the FirebirdSql data provider sends its
 * native calls to this library. Each extern declaration imports one export by name. Each explicit
 * interface method passes its arguments to the extern of the same name and returns the result as
 * is, with no checks, conversions or state of its own. Native code fills in handles passed as ref
 * Int32 values, and the provider hands them back on later calls. A connection therefore follows
 * the usual order: attach, start transaction, allocate, prepare, execute, fetch, free, commit,
 * detach.
 */
using System;
using FirebirdSql.Data.FirebirdClient;

using System;

using FirebirdSql.Data.FirebirdClient;
using ConFondoEmpleados;


/// <summary>
/// The class has no fields, so one instance behaves like any other and calls share nothing here;
/// any shared state lives in the native library and in the handles callers keep. The interface
/// methods are implemented explicitly, so they can only be reached through an IFbClient reference.
/// A plain call such as isc_close_blob(...) inside the class therefore binds to the private static
/// extern instead of calling the wrapper again.
/// </summary>
internal class FB_2124135164_Class: FirebirdSql.Data.Client.Native.IFbClient
{

    /// <summary>
    /// Queries a service attached with isc_service_attach. sendSpb carries items to send,
    /// requestSpb lists what to report, and the reply is written into buffer, up to bufferLength
    /// bytes. All lengths here are shorts, so one buffer described by them cannot exceed 32767
    /// bytes. The In and Out attributes make the marshaler copy statusVector back after the call,
    /// so error codes the library writes there show up in the caller's array.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_service_query")]
    private static extern   IntPtr  isc_service_query(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 svcHandle,
                ref Int32 reserved,
                short sendSpbLength,
                byte[] sendSpb,
                short requestSpbLength,
                byte[] requestSpb,
                short bufferLength,
                byte[] buffer);

    /// <summary>
    /// Reads a slice of an array column identified by arrayId into destArray. desc points to an
    /// unmanaged array descriptor that the caller prepares. sliceLength goes in as the requested
    /// byte size and comes back as the number of bytes actually read, which is why it is passed by
    /// ref.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_array_get_slice")]
    private static extern   IntPtr  isc_array_get_slice(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle,
                ref Int32 trHandle,
                ref Int64 arrayId,
                IntPtr desc,
                byte[] destArray,
                ref Int32 sliceLength);

    /// <summary>
    /// Writes sourceArray into an array column. sliceLength gives the byte count to send. arrayId
    /// is passed by ref because the library writes back the id of the stored array, which the
    /// caller then stores in the row.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_array_put_slice")]
    private static extern   IntPtr  isc_array_put_slice(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle,
                ref Int32 trHandle,
                ref Int64 arrayId,
                IntPtr desc,
                byte[] sourceArray,
                ref Int32 sliceLength);


    /// <summary>
    /// Creates a new blob inside the transaction: blobHandle receives the handle for
    /// isc_put_segment calls, and blobId receives the id to store in the column. The handle stays
    /// open until isc_close_blob keeps the data or isc_cancel_blob discards it. bpbAddress is an
    /// optional blob parameter buffer of bpbLength bytes.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_create_blob2")]
    private static extern   IntPtr  isc_create_blob2(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle,
                ref Int32 trHandle,
                ref Int32 blobHandle,
                ref Int64 blobId,
                short bpbLength,
                byte[] bpbAddress);

    /// <summary>
    /// Opens an existing blob by the blobId read from a row so its contents can be read with
    /// isc_get_segment. blobHandle receives the open handle, which is later released with
    /// isc_close_blob or isc_cancel_blob.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_open_blob2")]
    private static extern   IntPtr  isc_open_blob2(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle,
                ref Int32 trHandle,
                ref Int32 blobHandle,
                ref Int64 blobId,
                short bpbLength,
                byte[] bpbAddress);

    /// <summary>
    /// Reads the next segment into segBuffer, at most segBufferLength bytes, and writes the count
    /// actually read into actualSegLength. A reader loops on this call, using actualSegLength
    /// instead of the buffer size, until the returned status reports end of blob. A segment larger
    /// than the buffer arrives in parts over several calls.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_get_segment")]
    private static extern   IntPtr  isc_get_segment(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 blobHandle,
                ref short actualSegLength,
                short segBufferLength,
                byte[] segBuffer);
                
    /// <summary>
    /// Appends segBufferLength bytes from segBuffer to a blob opened by isc_create_blob2. The
    /// length is a short, so data longer than 32767 bytes has to be split over several calls.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_put_segment")]
    private static extern   IntPtr  isc_put_segment(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 blobHandle,
                short segBufferLength,
                byte[] segBuffer);

    /// <summary>
    /// Releases a blob handle without keeping the data of a newly created blob.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_cancel_blob")]
    private static extern   IntPtr  isc_cancel_blob(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 blobHandle);
                
    /// <summary>
    /// Closes the blob handle; for a created blob this is the step that keeps the written data
    /// under its blobId.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_close_blob")]
    private static extern   IntPtr  isc_close_blob(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 blobHandle);

    /// <summary>
    /// Attaches to the database named by the bytes in dbName, whose count is dbNameLength, using
    /// parmBuffer for options such as credentials. dbHandle must come in as zero and receives the
    /// new connection handle, which every later database, transaction and statement call takes.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_attach_database")]
    private static extern   IntPtr  isc_attach_database(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                short dbNameLength,
                byte[] dbName,
                ref Int32 dbHandle,
                short parmBufferLength,
                byte[] parmBuffer);                

    /// <summary>
    /// Ends the connection, and the library clears dbHandle on success. The library refuses to
    /// detach while transactions on this handle are still open.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_detach_database")]
    private static extern   IntPtr  isc_detach_database(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle);

    /// <summary>
    /// Asks for the items listed in itemListBuffer and writes the answers into resultBuffer as a
    /// sequence of item code, two-byte length and value. Those lengths and integer values are
    /// little-endian and are decoded with isc_vax_integer.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_database_info")]
    private static extern   IntPtr  isc_database_info(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle,
                short itemListBufferLength,
                byte[] itemListBuffer,
                short resultBufferLength,
                byte[] resultBuffer);
                
    /// <summary>
    /// Creates a new database file and attaches to it in one step, filling dbHandle the same way
    /// isc_attach_database does. dbType is passed through unchanged.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_create_database")]
    private static extern   IntPtr  isc_create_database(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                short dbNameLength,
                byte[] dbName,
                ref Int32 dbHandle,
                short parmBufferLength,
                byte[] parmBuffer,
                short dbType);
                
    /// <summary>
    /// Deletes the database the handle is attached to and ends the attachment, so the handle is not
    /// used again afterwards.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_drop_database")]
    private static extern   IntPtr  isc_drop_database(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle);                

    /// <summary>
    /// Starts one transaction across dbHandleCount attachments. tebVectorAddress points to
    /// unmanaged memory with one entry per attachment, each holding a database handle reference and
    /// its transaction parameter buffer; the caller builds and frees that block. trHandle must come
    /// in as zero and receives the transaction handle.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_start_multiple")]
    private static extern   IntPtr  isc_start_multiple(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 trHandle,
                short dbHandleCount,
                IntPtr tebVectorAddress);                

    /// <summary>
    /// Commits and ends the transaction; the library clears the handle, so it cannot be used for
    /// further statements.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_commit_transaction")]
    private static extern   IntPtr  isc_commit_transaction(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 trHandle);                
                
    /// <summary>
    /// Commits the work but keeps the transaction handle and its open cursors usable, so the caller
    /// carries on with the same trHandle.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_commit_retaining")]
    private static extern   IntPtr  isc_commit_retaining(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 trHandle);                

    /// <summary>
    /// Undoes all work of the transaction and ends it, clearing the handle.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_rollback_transaction")]
    private static extern   IntPtr  isc_rollback_transaction(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 trHandle);                

    /// <summary>
    /// Undoes the work since the transaction started or since its last retaining commit or
    /// rollback, and keeps the handle open for further statements.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_rollback_retaining")]
    private static extern   IntPtr  isc_rollback_retaining(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 trHandle);                

    /// <summary>
    /// Acts on the attachment instead of a single statement, so it can be called from another
    /// thread while a request on dbHandle is running. option selects the kind of cancel action and
    /// is passed on as given.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="fb_cancel_operation")]
    private static extern   IntPtr  fb_cancel_operation(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle,
                int option);

    /// <summary>
    /// Allocates a statement handle on the attachment; stmtHandle must come in as zero. The handle
    /// is not tied to a transaction until isc_dsql_prepare.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_dsql_allocate_statement")]
    private static extern   IntPtr  isc_dsql_allocate_statement(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle,
                ref Int32 stmtHandle);                
   

    /// <summary>
    /// Fills the XSQLDA at xsqlda with the output columns of a prepared statement. If the
    /// descriptor has fewer slots than there are columns, the library reports the needed count in
    /// it, and the caller allocates a larger descriptor and calls again.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_dsql_describe")]
    private static extern   IntPtr  isc_dsql_describe(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 stmtHandle,
                short daVersion,
                IntPtr xsqlda);                
    
    /// <summary>
    /// Does the same as isc_dsql_describe, but for the input parameters, which the caller needs
    /// before binding values for isc_dsql_execute.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_dsql_describe_bind")]
    private static extern   IntPtr  isc_dsql_describe_bind(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 stmtHandle,
                short daVersion,
                IntPtr xsqlda);                

    /// <summary>
    /// Compiles the SQL text in statement, which is length bytes long, under the given dialect in
    /// the scope of trHandle, and may fill xsqlda with the output description in the same call.
    /// length is a short, so statement text above 32767 bytes cannot be passed through this
    /// signature.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_dsql_prepare")]
    private static extern   IntPtr  isc_dsql_prepare(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 trHandle,
                ref Int32 stmtHandle,
                short length,
                byte[] statement,
                short dialect,
                IntPtr xsqlda);                

    /// <summary>
    /// Runs the prepared statement with input values taken from xsqlda; for a query this opens a
    /// cursor that isc_dsql_fetch then reads.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_dsql_execute")]
    private static extern   IntPtr  isc_dsql_execute(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 trHandle,
                ref Int32 stmtHandle,
                short daVersion,
                IntPtr xsqlda);                
                
                
    /// <summary>
    /// Runs the statement with inXsqlda as inputs and also writes a single result row into
    /// outXsqlda. This suits statements that return one row, such as procedure calls, without a
    /// separate fetch.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_dsql_execute2")]
    private static extern   IntPtr  isc_dsql_execute2(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 trHandle,
                ref Int32 stmtHandle,
                short da_version,
                IntPtr inXsqlda,
                IntPtr outXsqlda);                

    /// <summary>
    /// Writes the next row of the open cursor into xsqlda. A return value of 100 means no more
    /// rows, which is distinct from an error reported through statusVector.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_dsql_fetch")]
    private static extern   IntPtr  isc_dsql_fetch(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 stmtHandle,
                short daVersion,
                IntPtr xsqlda);                
    
    /// <summary>
    /// option chooses between closing the cursor while keeping the handle for another execution and
    /// dropping the handle entirely; after a drop the library clears stmtHandle.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_dsql_free_statement")]
    private static extern   IntPtr  isc_dsql_free_statement(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 stmtHandle,
                short option);                

    /// <summary>
    /// Works like isc_database_info but for a statement, for example to read its type or its
    /// affected row counts. The reply layout and the decoding with isc_vax_integer are the same.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_dsql_sql_info")]
    private static extern   IntPtr  isc_dsql_sql_info(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 stmtHandle,
                short itemsLength,
                byte[] items,
                short bufferLength,
                byte[] buffer);                

    /// <summary>
    /// Takes no status vector and returns the value decoded from the first length bytes of buffer,
    /// least significant byte first. For example, bytes 0x10 0x00 with length 2 give 16. Replies
    /// from isc_database_info, isc_dsql_sql_info and isc_service_query are decoded this way.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_vax_integer")]
    private static extern   IntPtr  isc_vax_integer(
                byte[] buffer,
                short length);                

    /// <summary>
    /// Attaches to the service manager. The name arrives as a string marshaled with the DllImport
    /// default character set, while serviceLength is passed as given, so it has to match the
    /// marshaled byte count. svcHandle receives the handle used by isc_service_start,
    /// isc_service_query and isc_service_detach.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_service_attach")]
    private static extern   IntPtr  isc_service_attach(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                short serviceLength,
                string service,
                ref Int32 svcHandle,
                short spbLength,
                byte[] spb);                
    
    /// <summary>
    /// Starts the service action described in spb. Its output is then pulled with repeated
    /// isc_service_query calls until the reply shows there is no more data.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_service_start")]
    private static extern   IntPtr  isc_service_start(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 svcHandle,
                ref Int32 reserved,
                short spbLength,
                byte[] spb);                

    /// <summary>
    /// Releases the service handle; later start or query calls cannot use it.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("D:\\Programas\\sys_fondo_empleados_net\\sys_contabilidad_fb\\bin\\Debug\\Firebird-2.5_x86\\fbembed.dll",  EntryPoint ="isc_service_detach")]
    private static extern   IntPtr  isc_service_detach(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 svcHandle);                







    /// <summary>
    /// Implements the interface member by passing every argument on in the same order, so the
    /// caller's statusVector array and svcHandle are the same storage the library writes.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_service_query(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 svcHandle,
                ref Int32 reserved,
                short sendSpbLength,
                byte[] sendSpb,
                short requestSpbLength,
                byte[] requestSpb,
                short bufferLength,
                byte[] buffer)
    {
        // Binds to the private extern, since the explicit implementation cannot be named here
        // without an interface cast. The native result comes back without inspection, leaving
        // error handling to the caller.
        return isc_service_query(
                        statusVector,
                        ref svcHandle,
                        ref reserved,
                        sendSpbLength,
                        sendSpb,
                        requestSpbLength,
                        requestSpb,
                        bufferLength,
                        buffer);
    }



    /// <summary>
    /// sliceLength is passed by ref through both layers, so the byte count the library reports
    /// reaches the caller's own variable.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_array_get_slice(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle,
                ref Int32 trHandle,
                ref Int64 arrayId,
                IntPtr desc,
                byte[] destArray,
                ref Int32 sliceLength)
    {
        return isc_array_get_slice(
                        statusVector,
                        ref dbHandle,
                        ref trHandle,
                        ref arrayId,
                        desc,
                        destArray,
                        ref sliceLength);
    }


    /// <summary>
    /// The array id the library assigns travels back to the caller through the ref arrayId
    /// parameter of this wrapper.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_array_put_slice(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle,
                ref Int32 trHandle,
                ref Int64 arrayId,
                IntPtr desc,
                byte[] sourceArray,
                ref Int32 sliceLength)
    {
        return isc_array_put_slice(
                        statusVector,
                        ref dbHandle,
                        ref trHandle,
                        ref arrayId,
                        desc,
                        sourceArray,
                        ref sliceLength);
    }


    /// <summary>
    /// The library writes both blobHandle and blobId, and both flow back through this wrapper's ref
    /// parameters.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_create_blob2(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle,
                ref Int32 trHandle,
                ref Int32 blobHandle,
                ref Int64 blobId,
                short bpbLength,
                byte[] bpbAddress)
    {
        return isc_create_blob2(
                        statusVector,
                        ref dbHandle,
                        ref trHandle,
                        ref blobHandle,
                        ref blobId,
                        bpbLength,
                        bpbAddress);
    }



    /// <summary>
    /// The blobHandle returned here is the one later isc_get_segment and isc_close_blob calls
    /// expect.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_open_blob2(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle,
                ref Int32 trHandle,
                ref Int32 blobHandle,
                ref Int64 blobId,
                short bpbLength,
                byte[] bpbAddress)
    {
        return isc_open_blob2(
                        statusVector,
                        ref dbHandle,
                        ref trHandle,
                        ref blobHandle,
                        ref blobId,
                        bpbLength,
                        bpbAddress);
    }


    /// <summary>
    /// actualSegLength passes through by ref, so after this call the caller knows how many bytes of
    /// segBuffer hold data.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_get_segment(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 blobHandle,
                ref short actualSegLength,
                short segBufferLength,
                byte[] segBuffer)
    {
        return isc_get_segment(
                        statusVector,
                        ref blobHandle,
                        ref actualSegLength,
                        segBufferLength,
                        segBuffer);
    }


    /// <summary>
    /// The segment goes to the library exactly as given; this wrapper does not split large buffers.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_put_segment(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 blobHandle,
                short segBufferLength,
                byte[] segBuffer)
    {
        return isc_put_segment(
                        statusVector,
                        ref blobHandle,
                        segBufferLength,
                        segBuffer);
    }


    /// <summary>
    /// Whatever value the library leaves in blobHandle is copied back into the caller's variable.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_cancel_blob(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 blobHandle)
    {
        return isc_cancel_blob(
                        statusVector,
                        ref blobHandle);
    }

    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_close_blob(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 blobHandle)
    {
        return isc_close_blob(
                        statusVector,
                        ref blobHandle);
    }


    /// <summary>
    /// dbName already holds encoded bytes, so this wrapper does no character conversion for the
    /// database name.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_attach_database(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                short dbNameLength,
                byte[] dbName,
                ref Int32 dbHandle,
                short parmBufferLength,
                byte[] parmBuffer)
    {
        return isc_attach_database(
                        statusVector,
                        dbNameLength,
                        dbName,
                        ref dbHandle,
                        parmBufferLength,
                        parmBuffer);
    }


    /// <summary>
    /// The handle value the library clears is copied back to the caller through ref dbHandle.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_detach_database(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle)
    {
        return isc_detach_database(
                        statusVector,
                        ref dbHandle);
    }

    /// <summary>
    /// resultBuffer is filled in place, inside the caller's own array.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_database_info(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle,
                short itemListBufferLength,
                byte[] itemListBuffer,
                short resultBufferLength,
                byte[] resultBuffer)
    {
        return isc_database_info(
                        statusVector,
                        ref dbHandle,
                        itemListBufferLength,
                        itemListBuffer,
                        resultBufferLength,
                        resultBuffer);
    }


    /// <summary>
    /// All seven arguments, including dbType, go on in the native order.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_create_database(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                short dbNameLength,
                byte[] dbName,
                ref Int32 dbHandle,
                short parmBufferLength,
                byte[] parmBuffer,
                short dbType)
    {
        return isc_create_database(
                        statusVector,
                        dbNameLength,
                        dbName,
                        ref dbHandle,
                        parmBufferLength,
                        parmBuffer,
                        dbType);
    }


    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_drop_database(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle)
    {
        return isc_drop_database(
                        statusVector,
                        ref dbHandle);
    }


    /// <summary>
    /// The TEB pointer passes through untouched, so the memory behind it has to stay allocated
    /// until this call returns.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_start_multiple(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 trHandle,
                short dbHandleCount,
                IntPtr tebVectorAddress)
    {
        return isc_start_multiple(
                        statusVector,
                        ref trHandle,
                        dbHandleCount,
                        tebVectorAddress);
    }


    /// <summary>
    /// Passing trHandle by ref lets the caller's variable see the cleared value after the commit.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_commit_transaction(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 trHandle)
    {
        return isc_commit_transaction(
                        statusVector,
                        ref trHandle);
    }


    /// <summary>
    /// The caller's trHandle keeps its value, so the same handle serves the next statements.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_commit_retaining(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 trHandle)
    {
        return isc_commit_retaining(
                        statusVector,
                        ref trHandle);
    }


    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_rollback_transaction(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 trHandle)
    {
        return isc_rollback_transaction(
                        statusVector,
                        ref trHandle);
    }


    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_rollback_retaining(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 trHandle)
    {
        return isc_rollback_retaining(
                        statusVector,
                        ref trHandle);
    }


    /// <summary>
    /// option is passed on unchanged. The wrapper adds no locking, so calling it from another
    /// thread depends only on the library's own handling.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.fb_cancel_operation(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle,
                int option)
    {
        return fb_cancel_operation(
                        statusVector,
                        ref dbHandle,
                        option);
    }


    /// <summary>
    /// The new statement handle flows back to the caller through ref stmtHandle.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_allocate_statement(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 dbHandle,
                ref Int32 stmtHandle)
    {
        return isc_dsql_allocate_statement(
                        statusVector,
                        ref dbHandle,
                        ref stmtHandle);
    }



    /// <summary>
    /// xsqlda is an unmanaged pointer, so the caller owns and lays out the descriptor memory, and
    /// the library writes into it directly.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_describe(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 stmtHandle,
                short daVersion,
                IntPtr xsqlda)
    {
        return isc_dsql_describe(
                        statusVector,
                        ref stmtHandle,
                        daVersion,
                        xsqlda);
    }



    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_describe_bind(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 stmtHandle,
                short daVersion,
                IntPtr xsqlda)
    {
        return isc_dsql_describe_bind(
                        statusVector,
                        ref stmtHandle,
                        daVersion,
                        xsqlda);
    }


    /// <summary>
    /// statement holds SQL text that is already encoded, so its byte count and length have to agree
    /// before this call.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_prepare(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 trHandle,
                ref Int32 stmtHandle,
                short length,
                byte[] statement,
                short dialect,
                IntPtr xsqlda)
    {
        return isc_dsql_prepare(
                        statusVector,
                        ref trHandle,
                        ref stmtHandle,
                        length,
                        statement,
                        dialect,
                        xsqlda);
    }


    /// <summary>
    /// daVersion tells the library which XSQLDA layout xsqlda uses and is passed on unchanged.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_execute(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 trHandle,
                ref Int32 stmtHandle,
                short daVersion,
                IntPtr xsqlda)
    {
        return isc_dsql_execute(
                        statusVector,
                        ref trHandle,
                        ref stmtHandle,
                        daVersion,
                        xsqlda);
    }


    /// <summary>
    /// inXsqlda and outXsqlda are separate pointers, and either may be zero when a statement has no
    /// inputs or no outputs.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_execute2(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 trHandle,
                ref Int32 stmtHandle,
                short da_version,
                IntPtr inXsqlda,
                IntPtr outXsqlda)
    {
        return isc_dsql_execute2(
                        statusVector,
                        ref trHandle,
                        ref stmtHandle,
                        da_version,
                        inXsqlda,
                        outXsqlda);
    }


    /// <summary>
    /// The status code, including the end-of-cursor value, comes back unchanged, so the caller's
    /// fetch loop tests it directly.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_fetch(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 stmtHandle,
                short daVersion,
                IntPtr xsqlda)
    {
        return isc_dsql_fetch(
                        statusVector,
                        ref stmtHandle,
                        daVersion,
                        xsqlda);
    }


    /// <summary>
    /// option goes to the library as the native short value, without validation here.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_free_statement(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 stmtHandle,
                short option)
    {
        return isc_dsql_free_statement(
                        statusVector,
                        ref stmtHandle,
                        option);
    }


    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_dsql_sql_info(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 stmtHandle,
                short itemsLength,
                byte[] items,
                short bufferLength,
                byte[] buffer)
    {
        return isc_dsql_sql_info(
                        statusVector,
                        ref stmtHandle,
                        itemsLength,
                        items,
                        bufferLength,
                        buffer);
    }


    /// <summary>
    /// This is the only member with no status vector and no handle; it works only on the caller's
    /// buffer.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_vax_integer(
                byte[] buffer,
                short length)
    {
        return isc_vax_integer(
                        buffer,
                        length);
    }



    /// <summary>
    /// service is passed on as a string, so character conversion happens in the extern's
    /// marshaling.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_service_attach(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                short serviceLength,
                string service,
                ref Int32 svcHandle,
                short spbLength,
                byte[] spb)
    {
        return isc_service_attach(
                        statusVector,
                        serviceLength,
                        service,
                        ref svcHandle,
                        spbLength,
                        spb);
    }




    /// <summary>
    /// reserved is passed by ref to match the native signature.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_service_start(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 svcHandle,
                ref Int32 reserved,
                short spbLength,
                byte[] spb)
    {
        return isc_service_start(
                        statusVector,
                        ref svcHandle,
                        ref reserved,
                        spbLength,
                        spb);
    }


    /// <summary>
    /// The cleared service handle returns to the caller through ref svcHandle.
    /// </summary>
    IntPtr  FirebirdSql.Data.Client.Native.IFbClient.isc_service_detach(
                [System.Runtime.InteropServices.In]
                [System.Runtime.InteropServices.Out] IntPtr[] statusVector,
                ref Int32 svcHandle)
    {
        return isc_service_detach(
                        statusVector,
                        ref svcHandle);
    }




}
