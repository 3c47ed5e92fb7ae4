' Impersonation (seteuid) and the SQL Server stand-in are process-wide: tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
