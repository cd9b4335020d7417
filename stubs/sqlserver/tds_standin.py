#!/usr/bin/env python3
"""A stand-in for SQL Server, for this project's tests only.

It listens on loopback and speaks the part of TDS 7.4 ([MS-TDS]) that Mono's SqlClient uses:
pre-login without encryption, LOGIN7 (any user and password), SQL batches, sp_executesql RPC
calls with NVARCHAR parameters, transaction manager requests and attention. Each statement runs
in SQLite on the database file given by --db; two SQL Server statements are mapped:
DBCC SHRINKFILE runs VACUUM, BACKUP DATABASE ... TO DISK = @param copies the database there.
"""
import argparse
import re
import socketserver
import sqlite3
import struct

COLLATION = bytes([0x09, 0x04, 0xD0, 0x00, 0x34])  # Latin1_General_CI_AS
DONE, DONEPROC, DONEINPROC = 0xFD, 0xFE, 0xFF
DONE_MORE, DONE_ERROR, DONE_COUNT, DONE_ATTN = 0x01, 0x02, 0x10, 0x20
PACKET = 4096
PLP_NULL = 0xFFFFFFFFFFFFFFFF
SHRINK = re.compile(r"\s*DBCC\s+SHRINKFILE\b", re.I)
BACKUP = re.compile(r"\s*BACKUP\s+DATABASE\s+\S+\s+TO\s+DISK\s*=\s*@(\w+)", re.I)


def ucs2(s):
    return s.encode("utf-16-le")


def b_varchar(s):
    return bytes([len(s)]) + ucs2(s)


def envchange(kind, new, old=b""):
    body = bytes([kind, len(new)]) + new + bytes([len(old)]) + old
    return struct.pack("<BH", 0xE3, len(body)) + body


def packet_size(n):
    body = b"\x04" + b_varchar(str(n)) + b"\x00"  # new value as text, no old value
    return struct.pack("<BH", 0xE3, len(body)) + body


def done(token=DONE, status=0, count=None):
    if count is not None and count >= 0:
        status |= DONE_COUNT
    return struct.pack("<BHHQ", token, status, 0, max(count or 0, 0))


def error(msg):
    body = struct.pack("<iBB", 50000, 1, 16) + struct.pack("<H", len(msg)) + ucs2(msg)
    body += b_varchar("standin") + b_varchar("") + struct.pack("<i", 1)
    return struct.pack("<BH", 0xAA, len(body)) + body


def plp(data):
    if data is None:
        return struct.pack("<Q", PLP_NULL)
    chunk = struct.pack("<I", len(data)) + data if data else b""
    return struct.pack("<Q", len(data)) + chunk + struct.pack("<I", 0)


def column_kind(values):
    """bigint, float, varbinary(max) or nvarchar(max), from a column's non-NULL values."""
    seen = {type(v) for v in values if v is not None}
    if seen == {int}:
        return int
    if seen and seen <= {int, float}:
        return float
    return bytes if seen == {bytes} else str


def result_set(names, rows):
    """COLMETADATA and ROW tokens."""
    kinds = [column_kind([r[i] for r in rows]) for i in range(len(names))]
    out = struct.pack("<BH", 0x81, len(names))
    for name, kind in zip(names, kinds):
        out += struct.pack("<IH", 0, 0x0001)  # user type, nullable
        out += {int: b"\x26\x08", float: b"\x6D\x08", bytes: b"\xA5\xFF\xFF",
                str: b"\xE7\xFF\xFF" + COLLATION}[kind]
        out += b_varchar(name)
    for row in rows:
        out += b"\xD1"
        for v, kind in zip(row, kinds):
            if kind in (int, float):
                out += b"\x00" if v is None else b"\x08" + struct.pack("<q" if kind is int else "<d", v)
            elif kind is bytes:
                out += plp(v)
            else:
                out += plp(None if v is None else ucs2(str(v)))
    return out


def statements(sql):
    """Splits a batch into single statements, as sqlite3 runs one at a time."""
    out, cur = [], ""
    for piece in sql.split(";"):
        cur += piece + ";"
        if sqlite3.complete_statement(cur):
            out.append(cur)
            cur = ""
    out.append(cur)
    return [s for s in out if s.strip(" ;\t\r\n")]


def read_nvarchar(buf, pos):
    """Reads an RPC parameter of type NVARCHAR(n) or NVARCHAR(MAX); returns (value, pos)."""
    if buf[pos] != 0xE7:
        raise ValueError("stand-in takes NVARCHAR parameters only")
    maxlen = struct.unpack_from("<H", buf, pos + 1)[0]
    pos += 8  # type, max length, collation
    if maxlen != 0xFFFF:
        n = struct.unpack_from("<H", buf, pos)[0]
        if n == 0xFFFF:
            return None, pos + 2
        return buf[pos + 2:pos + 2 + n].decode("utf-16-le"), pos + 2 + n
    total = struct.unpack_from("<Q", buf, pos)[0]
    pos += 8
    if total == PLP_NULL:
        return None, pos
    data = b""
    while True:
        n = struct.unpack_from("<I", buf, pos)[0]
        pos += 4
        if n == 0:
            return data.decode("utf-16-le"), pos
        data += buf[pos:pos + n]
        pos += n


class Session(socketserver.BaseRequestHandler):

    def recv_message(self):
        """Returns (type, payload) of one whole message, or (None, None) at end of stream."""
        kind, payload = None, b""
        while True:
            head = self.recv_exact(8)
            if head is None:
                return None, None
            kind = head[0] if kind is None else kind
            payload += self.recv_exact(struct.unpack(">H", head[2:4])[0] - 8)
            if head[1] & 0x01:
                return kind, payload

    def recv_exact(self, n):
        data = b""
        while len(data) < n:
            chunk = self.request.recv(n - len(data))
            if not chunk:
                return None
            data += chunk
        return data

    def send(self, payload):
        size = PACKET - 8
        for i in range(0, max(len(payload), 1), size):
            part = payload[i:i + size]
            last = 0x01 if i + size >= len(payload) else 0x00
            self.request.sendall(struct.pack(">BBHHBB", 0x04, last, len(part) + 8, 1, 1, 0) + part)

    def handle(self):
        self.db = sqlite3.connect(self.server.db_path, isolation_level=None, timeout=10)
        try:
            while True:
                kind, payload = self.recv_message()
                if kind is None:
                    return
                handler = {0x12: self.prelogin, 0x10: self.login, 0x01: self.batch,
                           0x03: self.rpc, 0x0E: self.transaction, 0x06: self.attention}[kind]
                self.send(handler(payload))
        finally:
            self.db.close()

    def prelogin(self, payload):
        options = [(0x00, bytes([15, 0, 0x07, 0xD0, 0, 0])),  # version 15.0.2000
                   (0x01, b"\x02")]                         # encryption not supported
        offset, head, data = 5 * len(options) + 1, b"", b""
        for token, value in options:
            head += struct.pack(">BHH", token, offset + len(data), len(value))
            data += value
        return head + b"\xFF" + data

    def login(self, payload):
        """Accepts any login. SqlClient needs the collation and packet size changes."""
        ack = b"\x01" + bytes([0x74, 0x00, 0x00, 0x04]) + b_varchar("Microsoft SQL Server")
        ack += bytes([15, 0, 0x07, 0xD0])
        return (envchange(7, COLLATION) + packet_size(PACKET)
                + struct.pack("<BH", 0xAD, len(ack)) + ack + done())

    def skip_headers(self, payload):
        return struct.unpack_from("<I", payload, 0)[0]

    def batch(self, payload):
        return self.run(payload[self.skip_headers(payload):].decode("utf-16-le"), {}, DONE)

    def rpc(self, payload):
        pos = self.skip_headers(payload)
        if struct.unpack_from("<H", payload, pos)[0] != 0xFFFF or \
                struct.unpack_from("<H", payload, pos + 2)[0] != 10:
            return error("stand-in runs sp_executesql only") + done(status=DONE_ERROR)
        pos += 6  # proc id switch, proc id sp_executesql, option flags
        values = []
        try:
            while pos < len(payload):
                name = payload[pos + 1:pos + 1 + 2 * payload[pos]].decode("utf-16-le")
                value, pos = read_nvarchar(payload, pos + 2 + 2 * payload[pos])
                values.append((name.lstrip("@"), value))
        except ValueError as e:
            return error(str(e)) + done(DONEPROC, DONE_ERROR)
        out = self.run(values[0][1], dict(values[2:]), DONEINPROC)
        return out + struct.pack("<Bi", 0x79, 0) + done(DONEPROC, DONE_ERROR if self.failed else 0)

    def run(self, sql, params, token):
        """Runs each statement; returns its rows, counts and errors as tokens."""
        out, self.failed, stmts = b"", False, statements(sql)
        for i, stmt in enumerate(stmts):
            more = DONE_MORE if token != DONE or i < len(stmts) - 1 else 0
            try:
                backup = BACKUP.match(stmt)
                if SHRINK.match(stmt):
                    self.db.execute("VACUUM")
                    out += done(token, more)
                elif backup:
                    target = sqlite3.connect(params[backup.group(1)])
                    self.db.backup(target)
                    target.close()
                    out += done(token, more)
                else:
                    cur = self.db.execute(stmt, params)
                    if cur.description:
                        rows = cur.fetchall()
                        out += result_set([d[0] for d in cur.description], rows)
                        out += done(token, more, len(rows))
                    else:
                        out += done(token, more, cur.rowcount)
            except (sqlite3.Error, KeyError) as e:
                self.failed = True
                return out + error(str(e)) + done(token, DONE_ERROR)
        return out or done(token)

    def transaction(self, payload):
        request = struct.unpack_from("<H", payload, self.skip_headers(payload))[0]
        descriptor = struct.pack("<Q", 1)
        statement, change = {5: ("BEGIN", envchange(8, descriptor)),
                             7: ("COMMIT", envchange(9, b"", descriptor)),
                             8: ("ROLLBACK", envchange(10, b"", descriptor))}[request]
        try:
            self.db.execute(statement)
        except sqlite3.Error as e:
            return error(str(e)) + done(status=DONE_ERROR)
        return change + done()

    def attention(self, payload):
        return done(status=DONE_ATTN)


def main():
    parser = argparse.ArgumentParser(description="SQL Server stand-in for the tests")
    parser.add_argument("--port", type=int, required=True)
    parser.add_argument("--db", required=True, help="SQLite database file")
    args = parser.parse_args()
    socketserver.ThreadingTCPServer.allow_reuse_address = True
    socketserver.ThreadingTCPServer.daemon_threads = True
    with socketserver.ThreadingTCPServer(("127.0.0.1", args.port), Session) as server:
        server.db_path = args.db
        server.serve_forever()


if __name__ == "__main__":
    main()
