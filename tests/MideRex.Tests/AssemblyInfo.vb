' The program keeps one live database and one set of user settings, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
