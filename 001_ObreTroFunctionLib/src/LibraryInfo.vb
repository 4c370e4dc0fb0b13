    '''Modern Custom Class Library
    '''Requires .NET 4.0 Framework
    '''TextBoxAutoSize
    '''ListViewCustomReorder (DataReordered Event)
