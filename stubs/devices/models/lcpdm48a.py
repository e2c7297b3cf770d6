"""Device stand-in: the 48-way distribution monitor LCPDM48A that FrmM48A tests.

Stand-in for the real module, which can't be had here. Its driver is Modbus48, the same as
MODBUS48's, so it is the MODBUS48 stand-in (models/modbus48.py: register map, frozen data,
clear energy, port changes) under this product's short name.
"""
import importlib.util
import os

_spec = importlib.util.spec_from_file_location(
    "models_modbus48_for_lcpdm48a", os.path.join(os.path.dirname(os.path.abspath(__file__)), "modbus48.py"))
_modbus48 = importlib.util.module_from_spec(_spec)
_spec.loader.exec_module(_modbus48)


class LCPDM48A(_modbus48.Modbus48):
    name = "LCPDM48A"


DEVICES = {"LCPDM48A": lambda address: LCPDM48A(address)}
